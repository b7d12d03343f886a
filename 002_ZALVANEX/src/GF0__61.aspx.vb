' Drives one data-entry screen for a monthly record keyed by prefecture code (TCD), insurer code
' (HCD) and year-month (TUKI), stored across the tables GETUF0, GETUF04, GETUF05, GETUF02 and
' GETUF03. Page_Load takes the keys from the session's Param object and fills the headings.
' Data_Set then reads the joined row; if none exists, Data_Insert adds an empty key row to all
' five tables in one transaction and the read runs again. The check button runs Data_Check, which
' has the check class build error rows, marks each failing field with ERR and opens an error print
' window. The register button writes the screen back to three of the tables through Data_Update,
' which compares UPDCHK stamps held in gupdchk and Session("UpdChk") so that a row changed since
' it was read is not overwritten.
Imports System.Web.UI

Partial Public Class GF0画61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Division value copied from the session Param in Page_Load; it becomes the last two digits of
    ''' gchkkey, the DIV value of every inserted key row, and is handed to the check class.
    ''' </summary>
    Dim gdiv As Integer
    ''' <summary>
    ''' Copied from the session Param in Page_Load; Data_Check writes 1 into the session Param's own
    ''' gikbn1 before opening the error print, not into this field.
    ''' </summary>
    Dim gikbn1 As Integer

    '******************************************************************
    '入力チェックを行う
    '******************************************************************
    Private Function Data_Check() As Boolean
        BkColorReset()
        Data_Check = False

        ' The checker is opened here and closed in Finally, so it is closed whether the checks
        ' succeed or throw.
        Dim clschk As New ClsCheck
        clschk.Open()

        ' The checker gets the same four keys that Page_Load took from the session, so its error
        ' rows belong to the record shown on screen.
        clschk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clschk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clschk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clschk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ

        ' gdiv goes to the checker together with the keys above, before any checker method runs.
        clschk.gdiv = gdiv

        ' Holds the first failing input box in the order the checks are written below, not in
        ' screen order; each block sets it only while it is still Nothing.
        Dim ﾌｫｰｶｽ As Web.UI.WebControls.TextBox = Nothing
        ' Counts failing error codes, not fields. When two codes point at the same marker, as
        ' EGFC268 and EGFC178 both do for F02, a record failing both shows one ERR but adds 2 to
        ' the total.
        Dim シスエラー As Integer = 0

        Try
            シスエラー = 0

            ' Marker labels are blanked before the checks so that a label shows ERR only when one
            ' of its codes fails in this run.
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
            F541MK.Text = ""
            F546MK.Text = ""
            F551MK.Text = ""
            F556MK.Text = ""
            F455MK.Text = ""
            F467MK.Text = ""
            ﾌｫｰｶｽ = Nothing

            'エラー情報削除
            clschk.GERRW削()

            'クロスチェック
            clschk.GF0CHK511(0)

            'エラー作成 
            clschk.GNERR作(59)

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC177", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' Each block below follows one pattern: when the Exist call for its code with 正誤 =
                ' '×' returns True, the field's marker shows ERR and the count rises by one. The
                ' field also becomes the focus candidate if none was chosen, and its background is
                ' set from the 0xFF0000 string. The three checker calls above run first, in that
                ' order, so these calls come after the error rows for this run are built.
                F01MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F01
                End If
                F01.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC268", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' F02 is reached by two codes, EGFC268 here and EGFC178 next; setting its marker
                ' and colour twice changes nothing, but the count rises for each.
                F02MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F02
                End If
                F02.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC178", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                F02MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F02
                End If
                F02.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC188", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' F211 and F212 have separate codes here; F212 is reached again later by EGFC279.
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
                ' The codes EGFC289 to EGFC292 each cover one of the input boxes F541, F546, F551
                ' and F556; the derived boxes F543, F548, F553 and F558 are read-only and have no
                ' code here.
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
                ' Second code for F212 after EGFC189; the marker stays ERR and the count rises
                ' again.
                F212MK.Text = "ERR"
                シスエラー = シスエラー + 1
                If ﾌｫｰｶｽ Is Nothing Then
                    ﾌｫｰｶｽ = F212
                End If
                F212.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            'ｴﾗｰﾁｪｯｸ
            If cm.Exist(1, "EGFC271", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' This block and the ones through EGFC017 only set a marker and count; they
                ' neither colour the field nor make it the focus candidate. Every field they mark
                ' is in the read-only list set in Page_Load.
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
                ' F20 already has a marker from EGFC271; either code alone shows ERR, and both
                ' together add 2.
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

            If cm.Exist(1, "EGFC013", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' Second code for F26 after EGFC272.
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


            ' Back to the full pattern: F325 is an input box, so it is coloured and can receive
            ' focus.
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
                ' Second code for F326 after EGFC280.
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
                ' These blocks, through EGFC288, mark only. F355 is the one field among them that
                ' Page_Load does not make read-only, and it still gets no colour or focus.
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
                ' F373 already has a marker from EGFC284.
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
                ' One code marks two fields: the input F562 and the derived, read-only F36, which
                ' also has its own code EGFC285. Both are coloured, but only F562 can become the
                ' focus candidate.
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
                ' Same shape for F565 and F48; F48's own code is EGFC286.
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
            ' gikbn1 on the session Param is set to 1 and the object is stored back before
            ' GPRINT.aspx?P=ERR1 opens. This happens after every run that reaches here, whether or
            ' not any code failed.
            Session("Param") = pm
            Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")

            エラー表示.Text = "エラー" & "　" & シスエラー.ToString("#0") & " 件"

            Return True

        Catch ex As Exception
            ' Any exception from the checker, the Exist calls or the print step lands here: its
            ' message is shown, BkColorReset runs and False is returned.
            JMsgBox("Data_Check", ex.Message)
            BkColorReset()

            Return False

        Finally
            ' Runs on both paths, after either Return above, so the checker is closed once per
            ' call.
            clschk.Close()

        End Try
    End Function

    ''' <summary>
    ''' Builds the read used by Data_Set: one row of the five tables joined on TCD, HCD and TUKI.
    ''' Every column is aliased with its table prefix, for example tb2.G0F325 as tb2_G0F325, so
    ''' same-named columns such as UPDCHK from different tables stay apart.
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
        ' All five UPDCHK stamps are read; Data_Update compares only the first three tables'
        ' stamps, through gupdchk(1) to gupdchk(3).
        strSQLcmd &= ",tb1.UPDCHK as tb1_UPDCHK"
        strSQLcmd &= ",tb2.UPDCHK as tb2_UPDCHK"
        strSQLcmd &= ",tb3.UPDCHK as tb3_UPDCHK"
        strSQLcmd &= ",tb4.UPDCHK as tb4_UPDCHK"
        strSQLcmd &= ",tb5.UPDCHK as tb5_UPDCHK"
        strSQLcmd &= " from GETUF0 as tb1"
        ' Inner joins return a row only if all five tables hold the key, which is why Data_Insert
        ' adds the key row to every table in one transaction.
        strSQLcmd &= " inner join GETUF04 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        strSQLcmd &= " inner join GETUF05 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        strSQLcmd &= " inner join GETUF02 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        strSQLcmd &= " inner join GETUF03 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"


        ' The keys are written into the text itself: TCD and HCD as numbers, and TUKI quoted as
        ' gﾈﾝｹﾞﾂ converts to a string.
        strSQLcmd &= "  where tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and tb1.TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        strSQLcmd &= ";"

        Return strSQLcmd

    End Function


    ''' <summary>
    ''' 初期表示：セッションの条件（年月・都道府県・保険者）の行を読み（なければ追加して）画面に出す
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without the session Param the user is sent to the login page with mode=timeout;
        ' otherwise every key below is taken from it.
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
        ' Key written into CHKKEY of every inserted row. It joins the year of 年度, the year and
        ' month of 年月, TCD in two digits, HCD in three and gdiv in two; for TCD 7, HCD 12 and gdiv
        ' 3 the tail is "07" & "012" & "03".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' When the session holds no UpdChk, gupdchk is left as it is. After a successful
        ' Data_Update the session holds the new stamps for later post-backs.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Setup and the first read run only on the first request; post-backs skip this block, so
        ' the screen is not reloaded from the database over the user's input.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' For a locked record (gLock = 1), both the register and check buttons are hidden and
            ' the leave-without-saving confirm is dropped, so nothing can be saved or checked from
            ' this screen.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            NENDO.Visible = False
            TUKI.Visible = False
            エラー数.Visible = False
            エラー表示.Visible = False
            '計算で求める項目（背景が薄黄色）は入力させない
            For Each tb As TextBox In {F04, F214, F111, F10, F543, F548, F553, F558, F16, F19, F20, F21, F22, F24, F179, F117, F25, F26, F27, F28, F30, F328, F334, F339, F357, F363, F369, F372, F373, F374, F375, F377, F36, F48, F455, F467, エラー表示}
                ' Derived boxes are read-only so the user cannot type into them. Sql_Update_Set_01
                ' to _03 still send many of them, such as F04, F36 and F328, back to the tables
                ' with the rest.
                tb.ReadOnly = True
            Next
            '保険者（様式３・５・６）は集計表を使わない
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                集計表.Visible = False
            End If
            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式６", "様式１２")
            集計表.Text = "集計表"
            ' Insurer codes 1 to 887 use 様式６ and hide 集計表; all other codes use 様式１２. The 診療月 lag
            ' is three months for codes 1 to 299, 999 and 0, and two months otherwise: a 年月 in
            ' month 5 gives 2月診療分 or 3月診療分.
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-3).ToString("M月") & "診療分"
            Else
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-2).ToString("M月") & "診療分"
            End If
            診療月.Visible = False
            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月") & "（" & 診療月.Text & "）"
            ' Codes are shown padded, for example TCD 7 as "07" and HCD 12 as "012".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            '都道府県名・保険者名
            Dim mdb As New OdbcDbIf
            mdb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' A SELECT of two scalar subqueries returns exactly one row, so Rows(0) exists even
            ' when a master has no match; a missing name comes back as DBNull and shows as an
            ' empty string.
            Dim mdt As DataTable = mdb.ExecuteParam("SELECT (SELECT TNM FROM 都道府県ﾏｽﾀ WHERE TCD = ?), (SELECT HNM FROM 保険者マスタ WHERE TCD = ? AND HCD = ?)", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            mdb.Dispose()
            TNM.Text = mdt.Rows(0)(0).ToString
            HNM.Text = mdt.Rows(0)(1).ToString
            ' Both dates are kept in hidden boxes in yyyy/MM/dd form.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

            ' Data_Set's return value is not used here; its failures are reported by its own
            ' message box.
            Call Data_Set()
        End If
    End Sub

    ''' <summary>
    ''' 行を読んで画面に出す。なければ空の行を追加して読み直す
    ''' </summary>
    Private Function Data_Set() As Boolean
        ' Reads the record, creating it when missing. It returns True when the reads finish
        ' without an exception, even if the re-read after an insert finds no row.
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim odbcDB As New OdbcDbIf
        Dim Success As Boolean = False
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
            ' Only the first row for the key is read and passed to Gamen_Set.
            If dbReader.HasRows Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            Else
                ' The first reader is disposed before Data_Insert opens its own connection and
                ' transaction; the same SELECT then runs again on this connection.
                dbReader.Dispose()
                Call Data_Insert()
                ' Whether or not Data_Insert succeeded, this read returns whatever is now stored;
                ' Gamen_Set runs only when a row exists.
                dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
                If dbReader.HasRows Then
                    dbReader.Read()
                    Call Gamen_Set(dbReader)
                End If
            End If
            ' The reader is disposed and the connection closed here only on the success path;
            ' Finally disposes odbcDB on both paths.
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
        ' Adds one key row to each of the five tables in a single transaction, so either all five
        ' are added or none.
        Dim odbcDB As New OdbcDbIf
        Dim Trans As Boolean = False
        Dim Success As Boolean = False
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Trans is set only after Connect returns, so the Catch rolls back and disconnects
            ' only when a connection exists.
            Trans = True
            odbcDB.BeginTransaction()
            Dim prm As Object() = Nothing
            ' Each Sql_Insert_Set_nn fills prm through ByRef and returns its SQL; each pair is
            ' used before the next call replaces prm.
            odbcDB.ExecuteParam(Sql_Insert_Set_01(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_02(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_03(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_04(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_05(prm), prm)
            ' Commit comes only after all five inserts succeed; any failure rolls all of them
            ' back.
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            Success = True
        Catch ex As Exception
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
            ' Every failure, whatever its cause, shows the same message that another user
            ' processed the record; the exception text is not shown.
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
        ' Writes the screen values into GETUF0, GETUF04 and GETUF05 in one transaction; GETUF02
        ' and GETUF03 are not updated here.
        Dim odbcDB As New OdbcDbIf
        Dim Trans As Boolean = False
        Dim Success As Boolean = False
        Dim transdt As Date = Date.Now
        ' The new stamp joins "yyyy/MM/dd HH:mm:ss" (19 characters) with three millisecond digits.
        ' Cutting it to 20 keeps only the first millisecond digit, so a time of 12:34:56 and 789
        ' ms ends in "12:34:567". gupdchk(0) changes even if the update later fails, while
        ' gupdchk(1) to (3) do not.
        gupdchk(0) = transdt.ToString("yyyy/MM/dd HH:mm:ss") & transdt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Trans = True
            odbcDB.BeginTransaction()
            Dim prm As Object() = Nothing
            Dim sql As String
            ' Each Sql_Update_Set_nn returns the SQL and refills prm. The statement returns the
            ' updated UPDCHK, so zero rows means the key row is gone or its UPDCHK no longer
            ' equals the stamp read earlier.
            sql = Sql_Update_Set_01(prm)
            ' Zero rows stops the whole update: the exception rolls back any table already updated
            ' in this transaction.
            If odbcDB.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_02(prm)
            If odbcDB.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_03(prm)
            If odbcDB.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            ' Only after commit do the old stamps take the new value, so the next register
            ' compares against what this update wrote; Session("UpdChk") carries them to later
            ' requests.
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
            ' Parse errors from a non-numeric box, stale stamps and database errors all end here,
            ' shown with the exception's message.
            JMsgBox("Data_Update", ex.Message)
        Finally
            odbcDB.Dispose()
        End Try
        Return Success
    End Function

    ''' <summary>
    ''' GETUF0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        ' All five insert builders share one statement shape and differ only in the table name;
        ' see Sql_Insert_Prm.
        Return Sql_Insert_Prm("GETUF0", prm)
    End Function

    ''' <summary>
    ''' GETUF04 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_02(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUF04", prm)
    End Function

    ''' <summary>
    ''' GETUF05 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_03(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUF05", prm)
    End Function

    ''' <summary>
    ''' GETUF02 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_04(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUF02", prm)
    End Function

    ''' <summary>
    ''' GETUF03 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_05(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUF03", prm)
    End Function

    ''' <summary>
    ''' GETUF0 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01(ByRef prm As Object()) As String
        ' Column and value pairs for GETUF0: each TextBox value is parsed to Decimal, and the
        ' three 備考 strings are passed as text. gupdchk(1) is the stamp this table had when read.
        Return Sql_Update_Prm("GETUF0", New Object(,) {
            {"G0F001", F01},
            {"G0F002", F02},
            {"G0F003", F03},
            {"G0F004", F04},
            {"G0F006", F06},
            {"G0F211", F211},
            {"G0F212", F212},
            {"G0F213", F213},
            {"G0F214", F214},
            {"G0F216", F216},
            {"G0F109", F109},
            {"G0F110", F110},
            {"G0F111", F111},
            {"G0F113", F113},
            {"G0F007", F07},
            {"G0F008", F08},
            {"G0F009", F09},
            {"G0F010", F10},
            {"G0F012", F12},
            {"G0F013", F13},
            {"G0F014", F14},
            {"G0F015", F15},
            {"G0F016", F16},
            {"G0F018", F18},
            {"G0F019", F19},
            {"G0F020", F20},
            {"G0F021", F21},
            {"G0F022", F22},
            {"G0F024", F24},
            {"G0F176", F176},
            {"G0F177", F177},
            {"G0F178", F178},
            {"G0F179", F179},
            {"G0F182", F182},
            {"G0F114", F114},
            {"G0F115", F115},
            {"G0F116", F116},
            {"G0F117", F117},
            {"G0F119", F119},
            {"G0F025", F25},
            {"G0F026", F26},
            {"G0F027", F27},
            {"G0F028", F28},
            {"G0F030", F30},
            {"G0F031", F31},
            {"G0F032", F32},
            {"G0F033", F33},
            {"G0F034", F34},
            {"G0F035", F35},
            {"G0F036", F36},
            {"G0F043", F43},
            {"G0F044", F44},
            {"G0F045", F45},
            {"G0F046", F46},
            {"G0F047", F47},
            {"G0F048", F48},
            {"G0F064", F64},
            {"MSG101", 備考１01.Text},
            {"MSG102", 備考１02.Text},
            {"MSG103", 備考１03.Text}}, gupdchk(1), prm)
    End Function

    ''' <summary>
    ''' GETUF04 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_02(ByRef prm As Object()) As String
        ' Pairs for GETUF04, checked against gupdchk(2).
        Return Sql_Update_Prm("GETUF04", New Object(,) {
            {"G0F325", F325},
            {"G0F326", F326},
            {"G0F327", F327},
            {"G0F328", F328},
            {"G0F330", F330},
            {"G0F331", F331},
            {"G0F332", F332},
            {"G0F333", F333},
            {"G0F334", F334},
            {"G0F336", F336},
            {"G0F337", F337},
            {"G0F338", F338},
            {"G0F339", F339},
            {"G0F341", F341},
            {"G0F354", F354},
            {"G0F355", F355},
            {"G0F356", F356},
            {"G0F357", F357},
            {"G0F359", F359},
            {"G0F360", F360},
            {"G0F361", F361},
            {"G0F362", F362},
            {"G0F363", F363},
            {"G0F365", F365},
            {"G0F366", F366},
            {"G0F367", F367},
            {"G0F368", F368},
            {"G0F369", F369},
            {"G0F371", F371},
            {"G0F372", F372},
            {"G0F373", F373},
            {"G0F374", F374},
            {"G0F375", F375},
            {"G0F377", F377},
            {"G0F450", F450},
            {"G0F451", F451},
            {"G0F452", F452},
            {"G0F453", F453},
            {"G0F566", F566},
            {"G0F454", F454},
            {"G0F567", F567},
            {"G0F455", F455},
            {"G0F462", F462},
            {"G0F463", F463},
            {"G0F464", F464},
            {"G0F465", F465},
            {"G0F568", F568},
            {"G0F466", F466},
            {"G0F569", F569},
            {"G0F467", F467}}, gupdchk(2), prm)
    End Function

    ''' <summary>
    ''' GETUF05 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_03(ByRef prm As Object()) As String
        ' Pairs for GETUF05, checked against gupdchk(3).
        Return Sql_Update_Prm("GETUF05", New Object(,) {
            {"G0F540", F540},
            {"G0F541", F541},
            {"G0F542", F542},
            {"G0F543", F543},
            {"G0F544", F544},
            {"G0F545", F545},
            {"G0F546", F546},
            {"G0F547", F547},
            {"G0F548", F548},
            {"G0F549", F549},
            {"G0F550", F550},
            {"G0F551", F551},
            {"G0F552", F552},
            {"G0F553", F553},
            {"G0F554", F554},
            {"G0F555", F555},
            {"G0F556", F556},
            {"G0F557", F557},
            {"G0F558", F558},
            {"G0F559", F559},
            {"G0F560", F560},
            {"G0F561", F561},
            {"G0F562", F562},
            {"G0F563", F563},
            {"G0F564", F564},
            {"G0F565", F565},
            {"G0F570", F570},
            {"G0F571", F571}}, gupdchk(3), prm)
    End Function

    ''' <summary>
    ''' Data_Check's result is not used; the check reports through its markers, the error count and
    ''' the print window.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Gamen_Check runs first, and when it returns False nothing is written.
        If Gamen_Check() = False Then
            Exit Sub
        End If
        ' On failure Data_Update has already shown its message and rolled back, so the handler
        ' stops and the leave confirm stays in place.
        If Data_Update() = False Then
            Exit Sub
        End If
        戻るボタン.OnClientClick = ""
        ' Reached only after commit; clearing OnClientClick above lets the user leave without the
        ' unsaved-data confirm.
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Same insurer split as in Page_Load: codes 1 to 887 get GF0画61.pdf, and all others,
        ' including 0 and 999, get GF0画61S.pdf.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GF0画61.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GF0画61S.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 表 tbl にキー行（年度・年月・都道府県・保険者・区分・チェックキー）を追加する INSERT。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Prm(ByVal tbl As String, ByRef prm As Object()) As String
        ' Six values in the same order as the six ? placeholders in the INSERT; SEL is fixed at 0,
        ' and CDATE comes from the database's now().
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' A CTE wraps the UPDATE, whose RETURNING clause feeds the outer SELECT. The caller
        ' therefore gets one row per updated row and can detect a stale stamp from an empty
        ' result.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        ' Parameter order must follow placeholder order: first the new stamp for SET UPDCHK, then
        ' one value per column in 項目 order, then the four WHERE values.
        Dim p As New List(Of Object) From {gupdchk(0)}
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' For a TextBox, Decimal.Parse reads its Text, so an empty or non-numeric box throws
            ' and Data_Update rolls back. Any other value, such as a 備考 string, goes in unchanged.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        ' Only rows whose UPDCHK still equals oldchk match. With a three-column 項目 the statement
        ' has 1 + 3 + 4 = 8 placeholders.
        Sql &= " WHERE TCD = ? AND HCD = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' The WHERE values, in placeholder order: TCD, HCD, TUKI and the stamp read earlier.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, oldchk})
        prm = p.ToArray
        Return Sql
    End Function

End Class
