Imports System.Web.UI

Partial Public Class GF0画61
    Inherits System.Web.UI.Page

    Dim gdiv As Integer
    Dim gikbn1 As Integer

    '******************************************************************
    '入力チェックを行う
    '******************************************************************
    Private Function Data_Check() As Boolean
        ' Colours from the previous run are cleared first, so only fields that fail in this run
        ' end up red. The catch block calls this again.
        BkColorReset()
        Data_Check = False

        ' This Open is paired with the Close in the Finally block.
        Dim clschk As New ClsCheck
        clschk.Open()

        ' The check object gets the page's key before any check step runs, so the cross-check
        ' works on the month shown on the page.
        clschk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clschk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clschk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clschk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ

        ' gdiv is handed to the check object unchanged.
        clschk.gdiv = gdiv

        Dim ﾌｫｰｶｽ As Web.UI.WebControls.TextBox = Nothing
        ' This counts hits per error code, not per field. Several fields are reached by two codes,
        ' so the count can be larger than the number of ERR labels shown.
        Dim シスエラー As Integer = 0

        ' Order matters here: the error information is deleted, the cross-check runs and the
        ' errors are created with 59 before any code is looked up below, so the look-ups see the
        ' result of this run.
        Try
            シスエラー = 0

            ' Marker labels are blanked before the checks so that a label listed here shows ERR
            ' only when one of its codes fails in this run.
            F01MK.Text = ""
            F02MK.Text = ""
            F211MK.Text = ""
            F212MK.Text = ""
            F08MK.Text = ""
            F14MK.Text = ""
            F19MK.Text = ""
            F20MK.Text = ""
            F21MK.Text = ""
            F22MK.Text = ""
            F24MK.Text = ""
            F115MK.Text = ""
            F25MK.Text = ""
            F26MK.Text = ""
            F27MK.Text = ""
            F28MK.Text = ""
            F30MK.Text = ""
            F36MK.Text = ""
            F48MK.Text = ""
            F325MK.Text = ""
            F326MK.Text = ""
            F331MK.Text = ""
            F332MK.Text = ""
            F355MK.Text = ""
            F367MK.Text = ""
            F372MK.Text = ""
            F373MK.Text = ""
            F374MK.Text = ""
            F375MK.Text = ""
            F377MK.Text = ""
            F562MK.Text = ""
            F565MK.Text = ""
            F177MK.Text = ""
            F361MK.Text = ""
            ﾌｫｰｶｽ = Nothing

            'エラー情報削除
            clschk.GERRW削()

            'クロスチェック
            clschk.GF0CHK511(0)

            'エラー作成 
            clschk.GNERR作(59)

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC177", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' Every block has the same shape. One error code is passed to Exist with table
                ' GNERR, column ERRCD and the condition 正誤 = '×'. On True the label shows ERR and
                ' the count rises by one.
                F01MK.Text = "ERR"
                シスエラー = シスエラー + 1
                ' ﾌｫｰｶｽ keeps only the first failing text box, so the order of these blocks
                ' decides which box it holds. Moving a block changes that choice.
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F01
                End If
                ' Fields that have a text box on the page are also painted and offered for focus.
                ' Label-only fields further down get just the ERR mark.
                F01.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC268", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F02MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F02
                End If
                F02.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC178", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' This is the second code for F02. If both EGFC268 and EGFC178 fail, F02 shows one
                ' ERR but the count rises by 2.
                F02MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F02
                End If
                F02.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC188", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F211MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F211
                End If
                F211.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC189", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F212MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F212
                End If
                F212.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC269", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F08MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F08
                End If
                F08.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC289", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F541MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F541
                End If
                F541.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC290", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F546MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F546
                End If
                F546.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC291", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F551MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F551
                End If
                F551.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC292", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F556MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F556
                End If
                F556.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC270", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F14MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F14
                End If
                F14.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC278", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F115MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F115
                End If
                F115.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC279", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' F212 is also marked by EGFC189 above, so both failing adds 2 to the count for
                ' one field.
                F212MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F212
                End If
                F212.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC271", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' F20 has only a label on the page, so there is no colour and no focus. EGFC274
                ' below marks the same label again.
                F20MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC272", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F26MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC273", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F19MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC274", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F20MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC275", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F21MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC276", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F22MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC277", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F24MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC012", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F25MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            ' F26 is already marked by EGFC272 above. Each of these label-only blocks adds to the
            ' count in the same way.
            If cm.Exist(1, "EGFC013", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F26MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            If cm.Exist(1, "EGFC014", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F27MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            If cm.Exist(1, "EGFC015", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F28MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            If cm.Exist(1, "EGFC017", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F30MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If


            If cm.Exist(1, "EGFC135", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F325MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F325
                End If
                F325.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If


            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC280", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F326MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F326
                End If
                F326.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC136", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' F326 can be hit by both EGFC280 and EGFC136, adding up to 2.
                F326MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F326
                End If
                F326.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC194", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F331MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F331
                End If
                F331.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC281", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F332MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F332
                End If
                F332.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC195", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' F332 can be hit by both EGFC281 and EGFC195, adding up to 2.
                F332MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F332
                End If
                F332.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC283", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F367MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F367
                End If
                F367.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC282", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' F355, F372 to F377, F455 and F467 have only labels on the page, so these blocks
                ' set text and the count and nothing else.
                F355MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC284", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F373MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC128", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F372MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            If cm.Exist(1, "EGFC129", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' F373 is also marked by EGFC284 above.
                F373MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            If cm.Exist(1, "EGFC130", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F374MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            If cm.Exist(1, "EGFC131", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F375MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            If cm.Exist(1, "EGFC133", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F377MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC285", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F36MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC286", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F48MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC287", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F455MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC288", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F467MK.Text = "ERR"
                シスエラー = シスエラー + 1
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC293", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' One code marks and paints two fields but adds only 1 to the count. F36 and its
                ' label are also set by EGFC285 above. F562 is offered for focus, never F36.
                F36MK.Text = "ERR"
                F562MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F562
                End If
                F562.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                F36.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC294", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' This is the same pattern for F48 and F565. EGFC286 above also marks F48MK.
                F48MK.Text = "ERR"
                F565MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F565
                End If
                F565.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                F48.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC295", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F177MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F177
                End If
                F177.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC296", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F361MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F361
                End If
                F361.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            エラー表示.Visible = True
            'エラー総数
            エラー数.Text = シスエラー

            'エラー印刷

            pm.gikbn1 = 1
            ' gikbn1 is set in pm before this assignment so that the value put in the session
            ' carries it.
            Session("Param") = pm
            ' The printout is requested on every run that reaches this point, including when the
            ' count is zero.
            Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")

            エラー表示.Text = "エラー" & "　" & シスエラー.ToString("#0") & " 件"

            Return True

        Catch ex As Exception
            ' Any exception from the checks, the look-ups or the print request lands here. Colours
            ' are cleared again and the caller gets False.
            JMsgBox("Data_Check", ex.Message)
            BkColorReset()

            Return False

        Finally
            ' This runs on both the success and the error path, so the check object opened above
            ' is always closed.
            clschk.Close()

        End Try
    End Function

    ''' <summary>
    ''' This builds the read query for one month's combined record from GETUF0 and four related
    ''' tables, for the key held in the page fields.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQLcmd As String

        strSQLcmd = ""

        strSQLcmd = "select "
        strSQLcmd &= " tb1.TUKI as tb1_TUKI"
        strSQLcmd &= ",tb1.NENDO as tb1_NENDO"
        strSQLcmd &= ",tb1.TCD as tb1_TCD"
        strSQLcmd &= ",tb1.HCD as tb1_HCD"
        strSQLcmd &= ",tb1.G0F006 as tb1_G0F006"
        strSQLcmd &= ",tb1.G0F003 as tb1_G0F003"
        strSQLcmd &= ",tb1.G0F002 as tb1_G0F002"
        strSQLcmd &= ",tb1.G0F001 as tb1_G0F001"
        strSQLcmd &= ",tb1.G0F109 as tb1_G0F109"
        strSQLcmd &= ",tb1.G0F007 as tb1_G0F007"
        strSQLcmd &= ",tb1.G0F013 as tb1_G0F013"
        strSQLcmd &= ",tb1.G0F114 as tb1_G0F114"
        strSQLcmd &= ",tb1.G0F110 as tb1_G0F110"
        strSQLcmd &= ",tb1.G0F113 as tb1_G0F113"
        strSQLcmd &= ",tb1.G0F008 as tb1_G0F008"
        strSQLcmd &= ",tb1.G0F009 as tb1_G0F009"
        strSQLcmd &= ",tb1.G0F012 as tb1_G0F012"
        strSQLcmd &= ",tb1.G0F014 as tb1_G0F014"
        strSQLcmd &= ",tb1.G0F015 as tb1_G0F015"
        strSQLcmd &= ",tb1.G0F018 as tb1_G0F018"
        strSQLcmd &= ",tb1.G0F115 as tb1_G0F115"
        strSQLcmd &= ",tb1.G0F116 as tb1_G0F116"
        strSQLcmd &= ",tb1.G0F119 as tb1_G0F119"
        strSQLcmd &= ",tb1.G0F211 as tb1_G0F211"
        strSQLcmd &= ",tb1.G0F212 as tb1_G0F212"
        strSQLcmd &= ",tb1.G0F213 as tb1_G0F213"
        strSQLcmd &= ",tb1.G0F216 as tb1_G0F216"
        strSQLcmd &= ",tb1.G0F031 as tb1_G0F031"
        strSQLcmd &= ",tb1.G0F043 as tb1_G0F043"
        strSQLcmd &= ",tb1.G0F044 as tb1_G0F044"
        strSQLcmd &= ",tb1.G0F045 as tb1_G0F045"
        strSQLcmd &= ",tb1.G0F032 as tb1_G0F032"
        strSQLcmd &= ",tb1.G0F033 as tb1_G0F033"
        strSQLcmd &= ",tb1.G0F034 as tb1_G0F034"
        strSQLcmd &= ",tb1.G0F046 as tb1_G0F046"
        strSQLcmd &= ",tb1.G0F035 as tb1_G0F035"
        strSQLcmd &= ",tb1.G0F047 as tb1_G0F047"
        strSQLcmd &= ",tb1.G0F064 as tb1_G0F064"
        strSQLcmd &= ",tb1.G0F176 as tb1_G0F176"
        strSQLcmd &= ",tb1.G0F177 as tb1_G0F177"
        strSQLcmd &= ",tb1.G0F178 as tb1_G0F178"
        strSQLcmd &= ",tb1.G0F182 as tb1_G0F182"
        strSQLcmd &= ",tb1.G0F004 as tb1_G0F004"
        strSQLcmd &= ",tb1.G0F214 as tb1_G0F214"
        strSQLcmd &= ",tb1.G0F111 as tb1_G0F111"
        strSQLcmd &= ",tb1.G0F010 as tb1_G0F010"
        strSQLcmd &= ",tb1.G0F016 as tb1_G0F016"
        strSQLcmd &= ",tb1.G0F019 as tb1_G0F019"
        strSQLcmd &= ",tb1.G0F020 as tb1_G0F020"
        strSQLcmd &= ",tb1.G0F021 as tb1_G0F021"
        strSQLcmd &= ",tb1.G0F022 as tb1_G0F022"
        strSQLcmd &= ",tb1.G0F024 as tb1_G0F024"
        strSQLcmd &= ",tb1.G0F179 as tb1_G0F179"
        strSQLcmd &= ",tb1.G0F117 as tb1_G0F117"
        strSQLcmd &= ",tb1.G0F025 as tb1_G0F025"
        strSQLcmd &= ",tb1.G0F026 as tb1_G0F026"
        strSQLcmd &= ",tb1.G0F027 as tb1_G0F027"
        strSQLcmd &= ",tb1.G0F028 as tb1_G0F028"
        strSQLcmd &= ",tb1.G0F030 as tb1_G0F030"
        strSQLcmd &= ",tb1.G0F036 as tb1_G0F036"
        strSQLcmd &= ",tb1.G0F048 as tb1_G0F048"
        strSQLcmd &= ",tb1.MSG101 as tb1_MSG101"
        strSQLcmd &= ",tb1.MSG102 as tb1_MSG102"
        strSQLcmd &= ",tb1.MSG103 as tb1_MSG103"
        strSQLcmd &= ",tb2.G0F330 as tb2_G0F330"
        strSQLcmd &= ",tb2.G0F327 as tb2_G0F327"
        strSQLcmd &= ",tb2.G0F326 as tb2_G0F326"
        strSQLcmd &= ",tb2.G0F325 as tb2_G0F325"
        strSQLcmd &= ",tb2.G0F337 as tb2_G0F337"
        strSQLcmd &= ",tb2.G0F354 as tb2_G0F354"
        strSQLcmd &= ",tb2.G0F366 as tb2_G0F366"
        strSQLcmd &= ",tb2.G0F338 as tb2_G0F338"
        strSQLcmd &= ",tb2.G0F341 as tb2_G0F341"
        strSQLcmd &= ",tb2.G0F355 as tb2_G0F355"
        strSQLcmd &= ",tb2.G0F356 as tb2_G0F356"
        strSQLcmd &= ",tb2.G0F359 as tb2_G0F359"
        strSQLcmd &= ",tb2.G0F367 as tb2_G0F367"
        strSQLcmd &= ",tb2.G0F368 as tb2_G0F368"
        strSQLcmd &= ",tb2.G0F371 as tb2_G0F371"
        strSQLcmd &= ",tb2.G0F331 as tb2_G0F331"
        strSQLcmd &= ",tb2.G0F332 as tb2_G0F332"
        strSQLcmd &= ",tb2.G0F333 as tb2_G0F333"
        strSQLcmd &= ",tb2.G0F336 as tb2_G0F336"
        strSQLcmd &= ",tb2.G0F566 as tb2_G0F566"
        strSQLcmd &= ",tb2.G0F568 as tb2_G0F568"
        strSQLcmd &= ",tb2.G0F567 as tb2_G0F567"
        strSQLcmd &= ",tb2.G0F569 as tb2_G0F569"
        strSQLcmd &= ",tb2.G0F454 as tb2_G0F454"
        strSQLcmd &= ",tb2.G0F453 as tb2_G0F453"
        strSQLcmd &= ",tb2.G0F452 as tb2_G0F452"
        strSQLcmd &= ",tb2.G0F451 as tb2_G0F451"
        strSQLcmd &= ",tb2.G0F450 as tb2_G0F450"
        strSQLcmd &= ",tb2.G0F462 as tb2_G0F462"
        strSQLcmd &= ",tb2.G0F463 as tb2_G0F463"
        strSQLcmd &= ",tb2.G0F464 as tb2_G0F464"
        strSQLcmd &= ",tb2.G0F465 as tb2_G0F465"
        strSQLcmd &= ",tb2.G0F466 as tb2_G0F466"
        strSQLcmd &= ",tb2.G0F360 as tb2_G0F360"
        strSQLcmd &= ",tb2.G0F361 as tb2_G0F361"
        strSQLcmd &= ",tb2.G0F362 as tb2_G0F362"
        strSQLcmd &= ",tb2.G0F365 as tb2_G0F365"
        strSQLcmd &= ",tb2.G0F328 as tb2_G0F328"
        strSQLcmd &= ",tb2.G0F334 as tb2_G0F334"
        strSQLcmd &= ",tb2.G0F339 as tb2_G0F339"
        strSQLcmd &= ",tb2.G0F357 as tb2_G0F357"
        strSQLcmd &= ",tb2.G0F363 as tb2_G0F363"
        strSQLcmd &= ",tb2.G0F369 as tb2_G0F369"
        strSQLcmd &= ",tb2.G0F372 as tb2_G0F372"
        strSQLcmd &= ",tb2.G0F373 as tb2_G0F373"
        strSQLcmd &= ",tb2.G0F374 as tb2_G0F374"
        strSQLcmd &= ",tb2.G0F375 as tb2_G0F375"
        strSQLcmd &= ",tb2.G0F377 as tb2_G0F377"
        strSQLcmd &= ",tb2.G0F455 as tb2_G0F455"
        strSQLcmd &= ",tb2.G0F467 as tb2_G0F467"
        strSQLcmd &= ",tb3.G0F540 as tb3_G0F540"
        strSQLcmd &= ",tb3.G0F541 as tb3_G0F541"
        strSQLcmd &= ",tb3.G0F542 as tb3_G0F542"
        strSQLcmd &= ",tb3.G0F544 as tb3_G0F544"
        strSQLcmd &= ",tb3.G0F545 as tb3_G0F545"
        strSQLcmd &= ",tb3.G0F546 as tb3_G0F546"
        strSQLcmd &= ",tb3.G0F547 as tb3_G0F547"
        strSQLcmd &= ",tb3.G0F549 as tb3_G0F549"
        strSQLcmd &= ",tb3.G0F550 as tb3_G0F550"
        strSQLcmd &= ",tb3.G0F551 as tb3_G0F551"
        strSQLcmd &= ",tb3.G0F552 as tb3_G0F552"
        strSQLcmd &= ",tb3.G0F554 as tb3_G0F554"
        strSQLcmd &= ",tb3.G0F555 as tb3_G0F555"
        strSQLcmd &= ",tb3.G0F556 as tb3_G0F556"
        strSQLcmd &= ",tb3.G0F557 as tb3_G0F557"
        strSQLcmd &= ",tb3.G0F559 as tb3_G0F559"
        strSQLcmd &= ",tb3.G0F560 as tb3_G0F560"
        strSQLcmd &= ",tb3.G0F563 as tb3_G0F563"
        strSQLcmd &= ",tb3.G0F561 as tb3_G0F561"
        strSQLcmd &= ",tb3.G0F564 as tb3_G0F564"
        strSQLcmd &= ",tb3.G0F562 as tb3_G0F562"
        strSQLcmd &= ",tb3.G0F565 as tb3_G0F565"
        strSQLcmd &= ",tb3.G0F570 as tb3_G0F570"
        strSQLcmd &= ",tb3.G0F571 as tb3_G0F571"
        strSQLcmd &= ",tb3.G0F543 as tb3_G0F543"
        strSQLcmd &= ",tb3.G0F548 as tb3_G0F548"
        strSQLcmd &= ",tb3.G0F553 as tb3_G0F553"
        strSQLcmd &= ",tb3.G0F558 as tb3_G0F558"
        ' UPDCHK is taken from all five tables, and tb4 and tb5 supply nothing else. The tbN_
        ' prefix keeps the five same-named columns apart in the result.
        strSQLcmd &= ",tb1.UPDCHK as tb1_UPDCHK"
        strSQLcmd &= ",tb2.UPDCHK as tb2_UPDCHK"
        strSQLcmd &= ",tb3.UPDCHK as tb3_UPDCHK"
        strSQLcmd &= ",tb4.UPDCHK as tb4_UPDCHK"
        strSQLcmd &= ",tb5.UPDCHK as tb5_UPDCHK"
        strSQLcmd &= " from GETUF0 as tb1"
        ' These are inner joins on TCD, HCD and TUKI, so a row comes back only when all five
        ' tables hold that key. If any one table lacks it, the result is empty.
        strSQLcmd &= " inner join GETUF04 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        strSQLcmd &= " inner join GETUF05 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        strSQLcmd &= " inner join GETUF02 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        strSQLcmd &= " inner join GETUF03 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"


        ' TCD and HCD go in as bare numbers; for example, 13 and 5 give "tb1.TCD = 13 and tb1.HCD
        ' = 5". TUKI is the Date turned into text by Visual Basic's string conversion and then
        ' quoted, so that text must be one the database reads as the stored month. NENDO is
        ' selected but not filtered on.
        strSQLcmd &= "  where tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and tb1.TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        strSQLcmd &= ";"

        Return strSQLcmd

    End Function


    ''' <summary>
    ''' 初期表示：セッションの条件（年月・都道府県・保険者）の行を読み（なければ追加して）画面に出す
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            NENDO.Visible = False
            TUKI.Visible = False
            エラー数.Visible = False
            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式６", "様式１２")
            集計表.Text = "集計表"
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-3).ToString("M月") & "診療分"
            Else
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-2).ToString("M月") & "診療分"
            End If
            診療月.Visible = False
            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月") & "（" & 診療月.Text & "）"
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text, "")
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

            Call Data_Set()
        End If
    End Sub

    ''' <summary>
    ''' 行を読んで画面に出す。なければ空の行を追加して読み直す
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim odbcDB As New OdbcDbIf
        Dim Success As Boolean = False
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
            If dbReader.HasRows Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            Else
                dbReader.Dispose()
                Call Data_Insert()
                dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
                If dbReader.HasRows Then
                    dbReader.Read()
                    Call Gamen_Set(dbReader)
                End If
            End If
            dbReader.Dispose()
            odbcDB.Disconnect()
            Success = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            odbcDB.Dispose()
        End Try
        Return Success
    End Function

    ''' <summary>
    ''' 空の行をすべての表に追加する（１つのトランザクション）
    ''' </summary>
    Private Function Data_Insert() As Boolean
        Dim odbcDB As New OdbcDbIf
        Dim Trans As Boolean = False
        Dim Success As Boolean = False
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Trans = True
            odbcDB.BeginTransaction()
            odbcDB.ExecuteSql(Sql_Insert_Set_01() & Sql_Insert_Set_02() & Sql_Insert_Set_03() & Sql_Insert_Set_04() & Sql_Insert_Set_05(), -1)
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            Success = True
        Catch ex As Exception
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
            JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
        Finally
            odbcDB.Dispose()
        End Try
        Return Success
    End Function

    ''' <summary>
    ''' 画面の値で更新する（１つのトランザクション）。読んだときから UPDCHK が変わっていれば更新しない
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim odbcDB As New OdbcDbIf
        Dim Trans As Boolean = False
        Dim Success As Boolean = False
        Dim transdt As Date = Date.Now
        gupdchk(0) = transdt.ToString("yyyy/MM/dd HH:mm:ss") & transdt.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Trans = True
            odbcDB.BeginTransaction()
            If odbcDB.ExecuteSql5(Sql_Update_Set_01(), -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            If odbcDB.ExecuteSql5(Sql_Update_Set_02(), -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            If odbcDB.ExecuteSql5(Sql_Update_Set_03(), -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            gupdchk(3) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Success = True
        Catch ex As Exception
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
            JMsgBox("Data_Update", ex.Message)
        Finally
            odbcDB.Dispose()
        End Try
        Return Success
    End Function

    ''' <summary>
    ''' GETUF0 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_01() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUF0 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUF04 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_02() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUF04 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUF05 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_03() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUF05 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUF02 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_04() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUF02 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUF03 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_05() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUF03 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUF0 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim Sql As String
        Sql = "UPDATE GETUF0 SET "
        Sql = Sql & " G0F001 =  " & Decimal.Parse(F01.Text).ToString
        Sql = Sql & ",G0F002 =  " & Decimal.Parse(F02.Text).ToString
        Sql = Sql & ",G0F003 =  " & Decimal.Parse(F03.Text).ToString
        Sql = Sql & ",G0F004 =  " & Decimal.Parse(F04.Text).ToString
        Sql = Sql & ",G0F006 =  " & Decimal.Parse(F06.Text).ToString
        Sql = Sql & ",G0F211 =  " & Decimal.Parse(F211.Text).ToString
        Sql = Sql & ",G0F212 =  " & Decimal.Parse(F212.Text).ToString
        Sql = Sql & ",G0F213 =  " & Decimal.Parse(F213.Text).ToString
        Sql = Sql & ",G0F214 =  " & Decimal.Parse(F214.Text).ToString
        Sql = Sql & ",G0F216 =  " & Decimal.Parse(F216.Text).ToString
        Sql = Sql & ",G0F109 =  " & Decimal.Parse(F109.Text).ToString
        Sql = Sql & ",G0F110 =  " & Decimal.Parse(F110.Text).ToString
        Sql = Sql & ",G0F111 =  " & Decimal.Parse(F111.Text).ToString
        Sql = Sql & ",G0F113 =  " & Decimal.Parse(F113.Text).ToString
        Sql = Sql & ",G0F007 =  " & Decimal.Parse(F07.Text).ToString
        Sql = Sql & ",G0F008 =  " & Decimal.Parse(F08.Text).ToString
        Sql = Sql & ",G0F009 =  " & Decimal.Parse(F09.Text).ToString
        Sql = Sql & ",G0F010 =  " & Decimal.Parse(F10.Text).ToString
        Sql = Sql & ",G0F012 =  " & Decimal.Parse(F12.Text).ToString
        Sql = Sql & ",G0F013 =  " & Decimal.Parse(F13.Text).ToString
        Sql = Sql & ",G0F014 =  " & Decimal.Parse(F14.Text).ToString
        Sql = Sql & ",G0F015 =  " & Decimal.Parse(F15.Text).ToString
        Sql = Sql & ",G0F016 =  " & Decimal.Parse(F16.Text).ToString
        Sql = Sql & ",G0F018 =  " & Decimal.Parse(F18.Text).ToString
        Sql = Sql & ",G0F019 =  " & Decimal.Parse(F19.Text).ToString
        Sql = Sql & ",G0F020 =  " & Decimal.Parse(F20.Text).ToString
        Sql = Sql & ",G0F021 =  " & Decimal.Parse(F21.Text).ToString
        Sql = Sql & ",G0F022 =  " & Decimal.Parse(F22.Text).ToString
        Sql = Sql & ",G0F024 =  " & Decimal.Parse(F24.Text).ToString
        Sql = Sql & ",G0F176 =  " & Decimal.Parse(F176.Text).ToString
        Sql = Sql & ",G0F177 =  " & Decimal.Parse(F177.Text).ToString
        Sql = Sql & ",G0F178 =  " & Decimal.Parse(F178.Text).ToString
        Sql = Sql & ",G0F179 =  " & Decimal.Parse(F179.Text).ToString
        Sql = Sql & ",G0F182 =  " & Decimal.Parse(F182.Text).ToString
        Sql = Sql & ",G0F114 =  " & Decimal.Parse(F114.Text).ToString
        Sql = Sql & ",G0F115 =  " & Decimal.Parse(F115.Text).ToString
        Sql = Sql & ",G0F116 =  " & Decimal.Parse(F116.Text).ToString
        Sql = Sql & ",G0F117 =  " & Decimal.Parse(F117.Text).ToString
        Sql = Sql & ",G0F119 =  " & Decimal.Parse(F119.Text).ToString
        Sql = Sql & ",G0F025 =  " & Decimal.Parse(F25.Text).ToString
        Sql = Sql & ",G0F026 =  " & Decimal.Parse(F26.Text).ToString
        Sql = Sql & ",G0F027 =  " & Decimal.Parse(F27.Text).ToString
        Sql = Sql & ",G0F028 =  " & Decimal.Parse(F28.Text).ToString
        Sql = Sql & ",G0F030 =  " & Decimal.Parse(F30.Text).ToString
        Sql = Sql & ",G0F031 =  " & Decimal.Parse(F31.Text).ToString
        Sql = Sql & ",G0F032 =  " & Decimal.Parse(F32.Text).ToString
        Sql = Sql & ",G0F033 =  " & Decimal.Parse(F33.Text).ToString
        Sql = Sql & ",G0F034 =  " & Decimal.Parse(F34.Text).ToString
        Sql = Sql & ",G0F035 =  " & Decimal.Parse(F35.Text).ToString
        Sql = Sql & ",G0F036 =  " & Decimal.Parse(F36.Text).ToString
        Sql = Sql & ",G0F043 =  " & Decimal.Parse(F43.Text).ToString
        Sql = Sql & ",G0F044 =  " & Decimal.Parse(F44.Text).ToString
        Sql = Sql & ",G0F045 =  " & Decimal.Parse(F45.Text).ToString
        Sql = Sql & ",G0F046 =  " & Decimal.Parse(F46.Text).ToString
        Sql = Sql & ",G0F047 =  " & Decimal.Parse(F47.Text).ToString
        Sql = Sql & ",G0F048 =  " & Decimal.Parse(F48.Text).ToString
        Sql = Sql & ",G0F064 =  " & Decimal.Parse(F64.Text).ToString
        Sql = Sql & ",MSG101 = '" & Replace(備考１01.Text, "'", "''") & "'"
        Sql = Sql & ",MSG102 = '" & Replace(備考１02.Text, "'", "''") & "'"
        Sql = Sql & ",MSG103 = '" & Replace(備考１03.Text, "'", "''") & "'"
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUF04 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim Sql As String
        Sql = "UPDATE GETUF04 SET "
        Sql = Sql & " G0F325 =  " & Decimal.Parse(F325.Text).ToString
        Sql = Sql & ",G0F326 =  " & Decimal.Parse(F326.Text).ToString
        Sql = Sql & ",G0F327 =  " & Decimal.Parse(F327.Text).ToString
        Sql = Sql & ",G0F328 =  " & Decimal.Parse(F328.Text).ToString
        Sql = Sql & ",G0F330 =  " & Decimal.Parse(F330.Text).ToString
        Sql = Sql & ",G0F331 =  " & Decimal.Parse(F331.Text).ToString
        Sql = Sql & ",G0F332 =  " & Decimal.Parse(F332.Text).ToString
        Sql = Sql & ",G0F333 =  " & Decimal.Parse(F333.Text).ToString
        Sql = Sql & ",G0F334 =  " & Decimal.Parse(F334.Text).ToString
        Sql = Sql & ",G0F336 =  " & Decimal.Parse(F336.Text).ToString
        Sql = Sql & ",G0F337 =  " & Decimal.Parse(F337.Text).ToString
        Sql = Sql & ",G0F338 =  " & Decimal.Parse(F338.Text).ToString
        Sql = Sql & ",G0F339 =  " & Decimal.Parse(F339.Text).ToString
        Sql = Sql & ",G0F341 =  " & Decimal.Parse(F341.Text).ToString
        Sql = Sql & ",G0F354 =  " & Decimal.Parse(F354.Text).ToString
        Sql = Sql & ",G0F355 =  " & Decimal.Parse(F355.Text).ToString
        Sql = Sql & ",G0F356 =  " & Decimal.Parse(F356.Text).ToString
        Sql = Sql & ",G0F357 =  " & Decimal.Parse(F357.Text).ToString
        Sql = Sql & ",G0F359 =  " & Decimal.Parse(F359.Text).ToString
        Sql = Sql & ",G0F360 =  " & Decimal.Parse(F360.Text).ToString
        Sql = Sql & ",G0F361 =  " & Decimal.Parse(F361.Text).ToString
        Sql = Sql & ",G0F362 =  " & Decimal.Parse(F362.Text).ToString
        Sql = Sql & ",G0F363 =  " & Decimal.Parse(F363.Text).ToString
        Sql = Sql & ",G0F365 =  " & Decimal.Parse(F365.Text).ToString
        Sql = Sql & ",G0F366 =  " & Decimal.Parse(F366.Text).ToString
        Sql = Sql & ",G0F367 =  " & Decimal.Parse(F367.Text).ToString
        Sql = Sql & ",G0F368 =  " & Decimal.Parse(F368.Text).ToString
        Sql = Sql & ",G0F369 =  " & Decimal.Parse(F369.Text).ToString
        Sql = Sql & ",G0F371 =  " & Decimal.Parse(F371.Text).ToString
        Sql = Sql & ",G0F372 =  " & Decimal.Parse(F372.Text).ToString
        Sql = Sql & ",G0F373 =  " & Decimal.Parse(F373.Text).ToString
        Sql = Sql & ",G0F374 =  " & Decimal.Parse(F374.Text).ToString
        Sql = Sql & ",G0F375 =  " & Decimal.Parse(F375.Text).ToString
        Sql = Sql & ",G0F377 =  " & Decimal.Parse(F377.Text).ToString
        Sql = Sql & ",G0F450 =  " & Decimal.Parse(F450.Text).ToString
        Sql = Sql & ",G0F451 =  " & Decimal.Parse(F451.Text).ToString
        Sql = Sql & ",G0F452 =  " & Decimal.Parse(F452.Text).ToString
        Sql = Sql & ",G0F453 =  " & Decimal.Parse(F453.Text).ToString
        Sql = Sql & ",G0F566 =  " & Decimal.Parse(F566.Text).ToString
        Sql = Sql & ",G0F454 =  " & Decimal.Parse(F454.Text).ToString
        Sql = Sql & ",G0F567 =  " & Decimal.Parse(F567.Text).ToString
        Sql = Sql & ",G0F455 =  " & Decimal.Parse(F455.Text).ToString
        Sql = Sql & ",G0F462 =  " & Decimal.Parse(F462.Text).ToString
        Sql = Sql & ",G0F463 =  " & Decimal.Parse(F463.Text).ToString
        Sql = Sql & ",G0F464 =  " & Decimal.Parse(F464.Text).ToString
        Sql = Sql & ",G0F465 =  " & Decimal.Parse(F465.Text).ToString
        Sql = Sql & ",G0F568 =  " & Decimal.Parse(F568.Text).ToString
        Sql = Sql & ",G0F466 =  " & Decimal.Parse(F466.Text).ToString
        Sql = Sql & ",G0F569 =  " & Decimal.Parse(F569.Text).ToString
        Sql = Sql & ",G0F467 =  " & Decimal.Parse(F467.Text).ToString
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(2) & "';"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUF05 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_03() As String
        Dim Sql As String
        Sql = "UPDATE GETUF05 SET "
        Sql = Sql & " G0F540 =  " & Decimal.Parse(F540.Text).ToString
        Sql = Sql & ",G0F541 =  " & Decimal.Parse(F541.Text).ToString
        Sql = Sql & ",G0F542 =  " & Decimal.Parse(F542.Text).ToString
        Sql = Sql & ",G0F543 =  " & Decimal.Parse(F543.Text).ToString
        Sql = Sql & ",G0F544 =  " & Decimal.Parse(F544.Text).ToString
        Sql = Sql & ",G0F545 =  " & Decimal.Parse(F545.Text).ToString
        Sql = Sql & ",G0F546 =  " & Decimal.Parse(F546.Text).ToString
        Sql = Sql & ",G0F547 =  " & Decimal.Parse(F547.Text).ToString
        Sql = Sql & ",G0F548 =  " & Decimal.Parse(F548.Text).ToString
        Sql = Sql & ",G0F549 =  " & Decimal.Parse(F549.Text).ToString
        Sql = Sql & ",G0F550 =  " & Decimal.Parse(F550.Text).ToString
        Sql = Sql & ",G0F551 =  " & Decimal.Parse(F551.Text).ToString
        Sql = Sql & ",G0F552 =  " & Decimal.Parse(F552.Text).ToString
        Sql = Sql & ",G0F553 =  " & Decimal.Parse(F553.Text).ToString
        Sql = Sql & ",G0F554 =  " & Decimal.Parse(F554.Text).ToString
        Sql = Sql & ",G0F555 =  " & Decimal.Parse(F555.Text).ToString
        Sql = Sql & ",G0F556 =  " & Decimal.Parse(F556.Text).ToString
        Sql = Sql & ",G0F557 =  " & Decimal.Parse(F557.Text).ToString
        Sql = Sql & ",G0F558 =  " & Decimal.Parse(F558.Text).ToString
        Sql = Sql & ",G0F559 =  " & Decimal.Parse(F559.Text).ToString
        Sql = Sql & ",G0F560 =  " & Decimal.Parse(F560.Text).ToString
        Sql = Sql & ",G0F561 =  " & Decimal.Parse(F561.Text).ToString
        Sql = Sql & ",G0F562 =  " & Decimal.Parse(F562.Text).ToString
        Sql = Sql & ",G0F563 =  " & Decimal.Parse(F563.Text).ToString
        Sql = Sql & ",G0F564 =  " & Decimal.Parse(F564.Text).ToString
        Sql = Sql & ",G0F565 =  " & Decimal.Parse(F565.Text).ToString
        Sql = Sql & ",G0F570 =  " & Decimal.Parse(F570.Text).ToString
        Sql = Sql & ",G0F571 =  " & Decimal.Parse(F571.Text).ToString
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(3) & "';"
        Return Sql
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        If Gamen_Check() = False Then
            Exit Sub
        End If
        If Data_Update() = False Then
            Exit Sub
        End If
        戻るボタン.OnClientClick = ""
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GF0画61.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GF0画61S.pdf", "計算式表示")
        End If
    End Sub

End Class
