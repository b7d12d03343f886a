' Validates the entries on this page for the selected period and marks each field that failed.
' Data_Check first clears old highlighting and marker labels, then hands the page-level keys to a
' ClsCheck instance. It runs one of two check routines, chosen by gﾈﾝｹﾞﾂ, and has the results
' collected into GNERR. It then queries GNERR once per error code through cm.Exist, setting the
' matching marker labels to "ERR" or "CHK", turning the related textboxes red and counting
' failures. Finally it shows the count, puts pm in the session and opens the error print window;
' the steps depend on running in exactly that order.
Imports System.Web.UI.WebControls

Partial Public Class GC0画53
    Inherits System.Web.UI.Page

#Region " チェック処理 "

    ''' <summary>
    ''' Returns True once the whole check pass and the print hand-off have run, even when n is above
    ''' zero, so True means "checked", not "no errors". It returns False only when an exception is
    ''' caught, after the message box and colour reset.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Removes red backgrounds left by an earlier run first, so that after this pass only the
        ' fields failing now stay highlighted.
        Call BkColorReset()

        ' Stays False unless execution reaches the end of the Try block, so any exception raised
        ' before that leaves the caller with False.
        Data_Check = False                      '終了ステータス

        ' The checker is opened here and closed in the Finally block, so every path through the
        ' Try releases it.
        Dim cf As New ClsCheck
        cf.Open()
        ' The checker gets the same period and identifiers the page holds. gﾈﾝｹﾞﾂ is also read
        ' directly below to choose the check routine and the extra 2018 checks, so it must not
        ' change between these steps.
        cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cf.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cf.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cf.gdiv = gdiv

        ' Holds the first textbox flagged in this pass. Every assignment below is guarded by "Is
        ' Nothing", so the order of the blocks decides which field it ends up as, and later
        ' failures never replace it.
        Dim cno As TextBox = Nothing
        ' Counts error codes found with 正誤 '×'. One code adds one even when it marks two fields,
        ' and '△' results never add to it.
        Dim n As Integer = 0
        Try
            n = 0
            ' Every marker label is blanked before any lookup. The '△' blocks further down write
            ' "CHK" only into a label that is still empty, so a value left from an earlier post
            ' would block that and could show a stale ERR.
            C84MK.Text = ""
            C85MK.Text = ""
            C86MK.Text = ""
            C87MK.Text = ""
            C88MK.Text = ""
            C107MK.Text = ""
            C108MK.Text = ""
            C109MK.Text = ""
            C110MK.Text = ""
            C111MK.Text = ""
            C90MK.Text = ""
            C91MK.Text = ""
            C92MK.Text = ""
            C447MK.Text = ""
            C448MK.Text = ""
            C449MK.Text = ""
            C450MK.Text = ""
            C451MK.Text = ""
            C453MK.Text = ""
            C454MK.Text = ""
            C455MK.Text = ""
            C456MK.Text = ""
            C457MK.Text = ""
            C459MK.Text = ""
            C460MK.Text = ""
            C461MK.Text = ""
            C471MK.Text = ""
            C472MK.Text = ""
            C473MK.Text = ""
            C474MK.Text = ""
            C475MK.Text = ""
            C477MK.Text = ""
            C478MK.Text = ""
            C479MK.Text = ""
            C480MK.Text = ""
            C481MK.Text = ""
            C483MK.Text = ""
            C484MK.Text = ""
            C485MK.Text = ""
            C495MK.Text = ""
            C496MK.Text = ""
            C497MK.Text = ""
            C498MK.Text = ""
            C499MK.Text = ""
            C501MK.Text = ""
            C502MK.Text = ""
            C503MK.Text = ""
            C504MK.Text = ""
            C505MK.Text = ""
            C507MK.Text = ""
            C508MK.Text = ""
            C509MK.Text = ""
            C612MK.Text = ""
            C613MK.Text = ""
            C614MK.Text = ""
            C615MK.Text = ""
            C616MK.Text = ""
            C618MK.Text = ""
            C619MK.Text = ""
            C620MK.Text = ""
            C621MK.Text = ""
            C622MK.Text = ""
            C624MK.Text = ""
            C625MK.Text = ""
            C626MK.Text = ""

            cno = Nothing

            ' Runs before the check routine and before GNERR作. The lookups below read only what
            ' this sequence leaves in GNERR, so the three calls keep this order.
            Call cf.GERRW削()

            '////////////////////////////////////////
            '指定した日付に応じたチェック処理を行う
            '////////////////////////////////////////
            If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                ' If gﾈﾝｹﾞﾂ holds text, this is a string comparison, so it orders dates correctly
                ' only when both sides share the zero-padded yyyy/MM/dd layout. The same test is
                ' repeated before the 2018 block below, and both must stay in step, or codes from
                ' one routine would be read under the other's rules.
                Call cf.GC0CHK631(0)
            Else
                ' Used for any period that compares before the literal. The 2018-only lookups
                ' further down are then skipped entirely.
                Call cf.GC0CHK531(0)
            End If

            ' Runs after the check routine and before any Exist query on GNERR, so every lookup
            ' below reads the results of this pass.
            Call cf.GNERR作(65)
            ' Each check passes one error code, the GNERR table name, the ERRCD column and a 正誤
            ' filter to cm.Exist. A hit marks both fields of the pair, C087 and C088, with ERR and
            ' a red background and adds one to n.
            If cm.Exist(1, "EGCC034", "GNERR", "ERRCD", "正誤 = '×'") Then
                C87MK.Text = "ERR"
                C88MK.Text = "ERR"
                ' Only the first failing field in check order is kept. For example, if EGCC034 and
                ' EGCC041 both fail, cno stays C087.
                If cno Is Nothing Then cno = C087
                ' The same red is used for every highlighted field, both ERR and CHK, so the
                ' background alone does not tell the two apart; the marker label does.
                C087.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C088.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                ' n rises once per error code, not once per field, so this two-field failure adds
                ' 1.
                n = n + 1
            End If
            If cm.Exist(1, "EGCC041", "GNERR", "ERRCD", "正誤 = '×'") Then
                C107MK.Text = "ERR"
                C108MK.Text = "ERR"
                If cno Is Nothing Then cno = C107
                C107.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C108.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            ' Marks C107, a field EGCC041 can also mark. If both codes fail, C107MK shows a single
            ' ERR but n rises by 2, so the count can exceed the number of marked fields.
            If cm.Exist(1, "EGCC260", "GNERR", "ERRCD", "正誤 = '×'") Then
                C107MK.Text = "ERR"
                If cno Is Nothing Then cno = C107
                C107.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC261", "GNERR", "ERRCD", "正誤 = '×'") Then
                C109MK.Text = "ERR"
                If cno Is Nothing Then cno = C109
                C109.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC042", "GNERR", "ERRCD", "正誤 = '×'") Then
                C110MK.Text = "ERR"
                C111MK.Text = "ERR"
                If cno Is Nothing Then cno = C110
                C110.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            ' This code and the next five only set a marker label. They do not colour a textbox or
            ' set cno, yet each still adds one to n.
            If cm.Exist(1, "EGCC026", "GNERR", "ERRCD", "正誤 = '×'") Then
                C84MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC027", "GNERR", "ERRCD", "正誤 = '×'") Then
                C85MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC028", "GNERR", "ERRCD", "正誤 = '×'") Then
                C86MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC029", "GNERR", "ERRCD", "正誤 = '×'") Then
                C90MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC030", "GNERR", "ERRCD", "正誤 = '×'") Then
                C91MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC031", "GNERR", "ERRCD", "正誤 = '×'") Then
                C92MK.Text = "ERR"
                n = n + 1
            End If
            ' Marks the same label as EGCC029 but also turns C090 red. If both codes fail, C90MK
            ' reads ERR once and n rises by 2.
            If cm.Exist(1, "EGCC194", "GNERR", "ERRCD", "正誤 = '×'") Then
                C90MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C090
                C090.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            ' Pairs with EGCC031 the same way: that code only labels C92MK, and this one also
            ' colours C092 and may set cno.
            If cm.Exist(1, "EGCC195", "GNERR", "ERRCD", "正誤 = '×'") Then
                C92MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C092
                C092.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            'no2自動車
            If cm.Exist(1, "EGCC337", "GNERR", "ERRCD", "正誤 = '×'") Then
                ' Same two-field pattern as the first block, applied to the C615/C616 pair in this
                ' section.
                C615MK.Text = "ERR"
                C616MK.Text = "ERR"
                If cno Is Nothing Then cno = C615
                C615.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C616.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC338", "GNERR", "ERRCD", "正誤 = '×'") Then
                C618MK.Text = "ERR"
                C619MK.Text = "ERR"
                If cno Is Nothing Then cno = C618
                C618.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C619.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            ' Overlaps EGCC338 on C618. Each code that fails adds its own count, even though the
            ' label shows ERR once.
            If cm.Exist(1, "EGCC335", "GNERR", "ERRCD", "正誤 = '×'") Then
                C618MK.Text = "ERR"
                If cno Is Nothing Then cno = C618
                C618.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC336", "GNERR", "ERRCD", "正誤 = '×'") Then
                C620MK.Text = "ERR"
                If cno Is Nothing Then cno = C620
                C620.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC339", "GNERR", "ERRCD", "正誤 = '×'") Then
                C621MK.Text = "ERR"
                C622MK.Text = "ERR"
                If cno Is Nothing Then cno = C621
                C621.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C622.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            ' Label-only codes for this section: no colour and no cno, but each still adds one to
            ' n.
            If cm.Exist(1, "EGCC327", "GNERR", "ERRCD", "正誤 = '×'") Then
                C612MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC328", "GNERR", "ERRCD", "正誤 = '×'") Then
                C613MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC329", "GNERR", "ERRCD", "正誤 = '×'") Then
                C614MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC330", "GNERR", "ERRCD", "正誤 = '×'") Then
                C624MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC331", "GNERR", "ERRCD", "正誤 = '×'") Then
                C625MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC332", "GNERR", "ERRCD", "正誤 = '×'") Then
                C626MK.Text = "ERR"
                n = n + 1
            End If
            ' Marks the same label as EGCC330 and adds the highlight on C624, so C624 turns red
            ' only through this code.
            If cm.Exist(1, "EGCC333", "GNERR", "ERRCD", "正誤 = '×'") Then
                C624MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C624
                C624.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            ' Highlights C626, whose label EGCC332 can also set, following the same overlap rule
            ' as the block above.
            If cm.Exist(1, "EGCC334", "GNERR", "ERRCD", "正誤 = '×'") Then
                C626MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C626
                C626.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            '法人税
            If cm.Exist(1, "EGCC146", "GNERR", "ERRCD", "正誤 = '×'") Then
                ' Same two-field failure pattern, applied to the C450/C451 pair.
                C450MK.Text = "ERR"
                C451MK.Text = "ERR"
                If cno Is Nothing Then cno = C450
                C450.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C451.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC147", "GNERR", "ERRCD", "正誤 = '×'") Then
                C453MK.Text = "ERR"
                C454MK.Text = "ERR"
                If cno Is Nothing Then cno = C453
                C453.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C454.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            ' Overlaps EGCC147 on C453, so a double failure gives one ERR label and a count of 2.
            If cm.Exist(1, "EGCC262", "GNERR", "ERRCD", "正誤 = '×'") Then
                C453MK.Text = "ERR"
                If cno Is Nothing Then cno = C453
                C453.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC263", "GNERR", "ERRCD", "正誤 = '×'") Then
                C455MK.Text = "ERR"
                If cno Is Nothing Then cno = C455
                C455.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC148", "GNERR", "ERRCD", "正誤 = '×'") Then
                C456MK.Text = "ERR"
                C457MK.Text = "ERR"
                If cno Is Nothing Then cno = C456
                C456.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C457.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            ' The next six codes only label C447–C449 and C459–C461. Colouring for C459 and C461
            ' comes from EGCC144 and EGCC145 below.
            If cm.Exist(1, "EGCC138", "GNERR", "ERRCD", "正誤 = '×'") Then
                C447MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC139", "GNERR", "ERRCD", "正誤 = '×'") Then
                C448MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC140", "GNERR", "ERRCD", "正誤 = '×'") Then
                C449MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC141", "GNERR", "ERRCD", "正誤 = '×'") Then
                C459MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC142", "GNERR", "ERRCD", "正誤 = '×'") Then
                C460MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC143", "GNERR", "ERRCD", "正誤 = '×'") Then
                C461MK.Text = "ERR"
                n = n + 1
            End If
            ' Shares C459MK with EGCC141. Only this code highlights C459 and can record it in cno.
            If cm.Exist(1, "EGCC144", "GNERR", "ERRCD", "正誤 = '×'") Then
                C459MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C459
                C459.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cm.Exist(1, "EGCC145", "GNERR", "ERRCD", "正誤 = '×'") Then
                C461MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C461
                C461.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            ' Same two-field pattern, applied to the C474/C475 pair.
            If cm.Exist(1, "EGCC157", "GNERR", "ERRCD", "正誤 = '×'") Then
                C474MK.Text = "ERR"
                C475MK.Text = "ERR"
                If cno Is Nothing Then cno = C474
                C474.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C475.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC158", "GNERR", "ERRCD", "正誤 = '×'") Then
                C477MK.Text = "ERR"
                C478MK.Text = "ERR"
                If cno Is Nothing Then cno = C477
                C477.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C478.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            ' Overlaps EGCC158 on C477, as the other single-field follow-ups do for their pairs.
            If cm.Exist(1, "EGCC264", "GNERR", "ERRCD", "正誤 = '×'") Then
                C477MK.Text = "ERR"
                If cno Is Nothing Then cno = C477
                C477.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC265", "GNERR", "ERRCD", "正誤 = '×'") Then
                C479MK.Text = "ERR"
                If cno Is Nothing Then cno = C479
                C479.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC159", "GNERR", "ERRCD", "正誤 = '×'") Then
                C480MK.Text = "ERR"
                C481MK.Text = "ERR"
                If cno Is Nothing Then cno = C480
                C480.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C481.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            ' Label-only codes for C471–C473 and C483–C485. Red backgrounds for C483 and C485 come
            ' from EGCC155 and EGCC156.
            If cm.Exist(1, "EGCC149", "GNERR", "ERRCD", "正誤 = '×'") Then
                C471MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC150", "GNERR", "ERRCD", "正誤 = '×'") Then
                C472MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC151", "GNERR", "ERRCD", "正誤 = '×'") Then
                C473MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC152", "GNERR", "ERRCD", "正誤 = '×'") Then
                C483MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC153", "GNERR", "ERRCD", "正誤 = '×'") Then
                C484MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC154", "GNERR", "ERRCD", "正誤 = '×'") Then
                C485MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC155", "GNERR", "ERRCD", "正誤 = '×'") Then
                C483MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C483
                C483.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cm.Exist(1, "EGCC156", "GNERR", "ERRCD", "正誤 = '×'") Then
                C485MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C485
                C485.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            ' Same two-field pattern, applied to the C498/C499 pair.
            If cm.Exist(1, "EGCC168", "GNERR", "ERRCD", "正誤 = '×'") Then
                C498MK.Text = "ERR"
                C499MK.Text = "ERR"
                If cno Is Nothing Then cno = C498
                C498.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C499.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC169", "GNERR", "ERRCD", "正誤 = '×'") Then
                C501MK.Text = "ERR"
                C502MK.Text = "ERR"
                If cno Is Nothing Then cno = C501
                C501.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C502.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC266", "GNERR", "ERRCD", "正誤 = '×'") Then
                C501MK.Text = "ERR"
                If cno Is Nothing Then cno = C501
                C501.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            If cm.Exist(1, "EGCC267", "GNERR", "ERRCD", "正誤 = '×'") Then
                C503MK.Text = "ERR"
                If cno Is Nothing Then cno = C503
                C503.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                n = n + 1
            End If
            ' Here n is incremented before the highlight, unlike the other pair blocks. Nothing
            ' between those steps can stop the block, so the result is the same.
            If cm.Exist(1, "EGCC170", "GNERR", "ERRCD", "正誤 = '×'") Then
                C504MK.Text = "ERR"
                C505MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C504
                C504.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C505.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            ' Label-only codes for C495–C497 and C507–C509. Only C507 and C509 are highlighted,
            ' through EGCC166 and EGCC167.
            If cm.Exist(1, "EGCC160", "GNERR", "ERRCD", "正誤 = '×'") Then
                C495MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC161", "GNERR", "ERRCD", "正誤 = '×'") Then
                C496MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC162", "GNERR", "ERRCD", "正誤 = '×'") Then
                C497MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC163", "GNERR", "ERRCD", "正誤 = '×'") Then
                C507MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC164", "GNERR", "ERRCD", "正誤 = '×'") Then
                C508MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC165", "GNERR", "ERRCD", "正誤 = '×'") Then
                C509MK.Text = "ERR"
                n = n + 1
            End If
            If cm.Exist(1, "EGCC166", "GNERR", "ERRCD", "正誤 = '×'") Then
                C507MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C507
                C507.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            ' This is the last check that runs for every period. Everything after it, up to the
            ' summary, depends on the 2018 date test.
            If cm.Exist(1, "EGCC167", "GNERR", "ERRCD", "正誤 = '×'") Then
                C509MK.Text = "ERR"
                n = n + 1
                If cno Is Nothing Then cno = C509
                C509.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            '18年度├┤
            If gﾈﾝｹﾞﾂ >= "2018/04/01" Then

                ' Each code in this block is looked up twice, first with '×' and then with '△'.
                ' The order makes an error win: ERR is written first, and the '△' branch fills a
                ' label only while it is still empty.
                If cm.Exist(1, "EGCC345", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C87MK.Text = "ERR"
                    C88MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C087
                    C087.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C088.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' A '△' result marks the fields for attention without counting as an error. For
                ' example, if EGCC345 comes back only as '△', C87MK and C88MK read CHK, both
                ' fields turn red, and n is unchanged.
                If cm.Exist(1, "EGCC345", "GNERR", "ERRCD", "正誤 = '△'") Then
                    ' Keeps any ERR already set, whether by EGCC345 '×' or by EGCC034 earlier, so
                    ' a field failing both ways shows ERR rather than CHK.
                    If C87MK.Text = "" Then
                        C87MK.Text = "CHK"
                    End If
                    If C88MK.Text = "" Then
                        C88MK.Text = "CHK"
                    End If
                    ' A '△' result can still become cno when no earlier field failed, even though
                    ' it adds nothing to n.
                    If cno Is Nothing Then cno = C087
                    C087.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C088.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C107/C108. These fields may already carry ERR from
                ' EGCC041 or EGCC260 above.
                If cm.Exist(1, "EGCC346", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C107MK.Text = "ERR"
                    C108MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C107
                    C107.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C108.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC346", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C107MK.Text = "" Then
                        C107MK.Text = "CHK"
                    End If
                    If C108MK.Text = "" Then
                        C108MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C107
                    C107.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C108.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C110/C111, which may already carry ERR from EGCC042.
                If cm.Exist(1, "EGCC347", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C110MK.Text = "ERR"
                    C111MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C110
                    C110.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC347", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C110MK.Text = "" Then
                        C110MK.Text = "CHK"
                    End If
                    If C111MK.Text = "" Then
                        C111MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C110
                    C110.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C615/C616, which may already be flagged by EGCC337.
                If cm.Exist(1, "EGCC357", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C615MK.Text = "ERR"
                    C616MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C615
                    C615.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C616.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC357", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C615MK.Text = "" Then
                        C615MK.Text = "CHK"
                    End If
                    If C616MK.Text = "" Then
                        C616MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C615
                    C615.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C616.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C618/C619. A CHK on C618 is suppressed when EGCC335
                ' or EGCC338 already set ERR.
                If cm.Exist(1, "EGCC358", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C618MK.Text = "ERR"
                    C619MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C618
                    C618.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C619.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC358", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C618MK.Text = "" Then
                        C618MK.Text = "CHK"
                    End If
                    If C619MK.Text = "" Then
                        C619MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C618
                    C618.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C619.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C621/C622, which may already be flagged by EGCC339.
                If cm.Exist(1, "EGCC359", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C621MK.Text = "ERR"
                    C622MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C621
                    C621.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C622.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC359", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C621MK.Text = "" Then
                        C621MK.Text = "CHK"
                    End If
                    If C622MK.Text = "" Then
                        C622MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C621
                    C621.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C622.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C450/C451, which may already be flagged by EGCC146.
                If cm.Exist(1, "EGCC348", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C450MK.Text = "ERR"
                    C451MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C450
                    C450.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C451.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC348", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C450MK.Text = "" Then
                        C450MK.Text = "CHK"
                    End If
                    If C451MK.Text = "" Then
                        C451MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C450
                    C450.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C451.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C453/C454, which may already be flagged by EGCC147
                ' or EGCC262.
                If cm.Exist(1, "EGCC349", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C453MK.Text = "ERR"
                    C454MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C453
                    C453.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C454.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC349", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C453MK.Text = "" Then
                        C453MK.Text = "CHK"
                    End If
                    If C454MK.Text = "" Then
                        C454MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C453
                    C453.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C454.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C456/C457, which may already be flagged by EGCC148.
                If cm.Exist(1, "EGCC350", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C456MK.Text = "ERR"
                    C457MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C456
                    C456.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C457.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC350", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C456MK.Text = "" Then
                        C456MK.Text = "CHK"
                    End If
                    If C457MK.Text = "" Then
                        C457MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C456
                    C456.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C457.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C474/C475, which may already be flagged by EGCC157.
                If cm.Exist(1, "EGCC351", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C474MK.Text = "ERR"
                    C475MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C474
                    C474.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C475.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC351", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C474MK.Text = "" Then
                        C474MK.Text = "CHK"
                    End If
                    If C475MK.Text = "" Then
                        C475MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C474
                    C474.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C475.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C477/C478, which may already be flagged by EGCC158
                ' or EGCC264.
                If cm.Exist(1, "EGCC352", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C477MK.Text = "ERR"
                    C478MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C477
                    C477.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C478.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC352", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C477MK.Text = "" Then
                        C477MK.Text = "CHK"
                    End If
                    If C478MK.Text = "" Then
                        C478MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C477
                    C477.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C478.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C480/C481, which may already be flagged by EGCC159.
                If cm.Exist(1, "EGCC353", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C480MK.Text = "ERR"
                    C481MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C480
                    C480.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C481.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC353", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C480MK.Text = "" Then
                        C480MK.Text = "CHK"
                    End If
                    If C481MK.Text = "" Then
                        C481MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C480
                    C480.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C481.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C498/C499, which may already be flagged by EGCC168.
                If cm.Exist(1, "EGCC354", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C498MK.Text = "ERR"
                    C499MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C498
                    C498.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C499.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC354", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C498MK.Text = "" Then
                        C498MK.Text = "CHK"
                    End If
                    If C499MK.Text = "" Then
                        C499MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C498
                    C498.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C499.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C501/C502, which may already be flagged by EGCC169
                ' or EGCC266.
                If cm.Exist(1, "EGCC355", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C501MK.Text = "ERR"
                    C502MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C501
                    C501.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C502.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC355", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C501MK.Text = "" Then
                        C501MK.Text = "CHK"
                    End If
                    If C502MK.Text = "" Then
                        C502MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C501
                    C501.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C502.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' Applies the '×'/'△' pair to C504/C505, which may already be flagged by EGCC170.
                ' This is the last lookup, so the count is final after it.
                If cm.Exist(1, "EGCC356", "GNERR", "ERRCD", "正誤 = '×'") Then
                    C504MK.Text = "ERR"
                    C505MK.Text = "ERR"
                    n = n + 1
                    If cno Is Nothing Then cno = C504
                    C504.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C505.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGCC356", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If C504MK.Text = "" Then
                        C504MK.Text = "CHK"
                    End If
                    If C505MK.Text = "" Then
                        C505MK.Text = "CHK"
                    End If
                    If cno Is Nothing Then cno = C504
                    C504.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    C505.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
            End If

            エラー表示.Visible = True
            エラー数.Text = n
            ' This flag is set on pm before pm is stored, so the stored object already carries it.
            pm.gikbn1 = 1
            ' pm is stored in the session before the window opens, so it is in place before the
            ' print page is requested.
            Session("Param") = pm
            ' The error print window opens on every completed pass, including when n is 0 and only
            ' CHK marks, or none, were set.
            Call Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")

            エラー表示.Text = "エラー　" & n.ToString("#0") & " 件"

            ' Reached only when nothing above threw. It reports that the check ran, whatever n
            ' holds.
            Data_Check = True                           '終了ステータス

        Catch ex As Exception
            ' The exception text goes to the message box, and the method falls through with
            ' Data_Check still False.
            Call JMsgBox("Data_Check", ex.Message)
            ' Removes any red backgrounds applied before the failure, so a half-finished pass does
            ' not leave misleading highlights.
            Call BkColorReset()
        Finally
            ' Runs on success and on failure, so the checker is closed after either outcome.
            cf.Close()
        End Try
    End Function

#End Region

End Class
