' Shows and edits one month's figures for one prefecture and insurer, held in five tables (GETUF0,
' GETUF02 to GETUF05) that share the key TCD, HCD and TUKI. Page_Load copies the session
' parameters into page fields and builds the check key. On first load Data_Set reads the month
' with the select from Sql_Select_Set, and if none exists it has Data_Insert add a key row to each
' of the five tables in one transaction and reads again. The check button runs Data_Check, which
' marks flagged fields and opens an error print window. The register button runs Gamen_Check and
' then Data_Update, which writes GETUF0 and GETUF04 in one transaction only where UPDCHK still
' equals the value kept in gupdchk. The back button either moves the month's status on and logs,
' or deletes the rows added on open, then redirects to the menu.
Partial Public Class GF0画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' データチェック処理
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' BkColorReset runs before anything else, so every run starts from the same colours
        ' whether the previous run succeeded or failed.
        Call BkColorReset()
        ' bRtn becomes True only when the Try reaches its last step. A run that finds errors still
        ' returns True, because True means the check finished, not that the data passed.
        Dim bRtn As Boolean = False
        ' A new check object is made on every call. It is opened below and closed in the Finally,
        ' so no check state is carried from one postback to the next.
        Dim cs As New ClsCheck()

        ' Open is outside the Try, so a failure there skips the Finally and JMsgBox and reaches
        ' the caller.
        cs.Open()

        ' The check object gets the same key fields as this page: prefecture, insurer, month, year
        ' and gdiv.
        cs.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cs.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cs.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cs.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cs.gdiv = gdiv

        ' f holds the first field flagged in this run. Each block sets it only while it is still
        ' Nothing, so the order of the blocks decides which field it keeps.
        Dim f As System.Web.UI.WebControls.TextBox = Nothing
        ' intErr is the number shown in エラー数 and in the error message. Only '×' hits add to it.
        Dim intErr As Integer = 0
        '=== データチェック整合性 ===
        Try
            intErr = 0

            'エラーマークを初期化
            F68MK.Text = "" : F69MK.Text = "" : F70MK.Text = ""
            ' Together with the line above, this clears every mark the checks below can set.
            ' Labels keep their text across postbacks, so a field flagged on an earlier run would
            ' otherwise still show ERR or CHK.
            F74MK.Text = "" : F75MK.Text = "" : F76MK.Text = ""
            F80MK.Text = "" : F82MK.Text = "" : F86MK.Text = ""
            F87MK.Text = "" : F88MK.Text = "" : F93MK.Text = ""
            F94MK.Text = "" : F95MK.Text = "" : F100MK.Text = ""
            F102MK.Text = ""

            F120MK.Text = "" : F121MK.Text = "" : F122MK.Text = ""
            F123MK.Text = "" : F124MK.Text = "" : F125MK.Text = ""

            F519MK.Text = "" : F520MK.Text = "" : F521MK.Text = ""
            F523MK.Text = "" : F527MK.Text = "" : F528MK.Text = ""
            F529MK.Text = "" : F531MK.Text = "" : F535MK.Text = ""
            F537MK.Text = "" : F539MK.Text = ""

            'フォーカス位置用変数
            f = Nothing

            '-------------------------
            '  入力チェック
            '-------------------------

            cs.GERRW削()

            'GN021,GN022 '収入、支出
            If (gﾈﾝｹﾞﾂ >= "2018/04/01") Then
                ' The same cutoff reappears before the extra lookups further down. Changing only
                ' one of the two would make months between the old and new value run one check
                ' routine with the other routine's lookups.
                cs.GF0CHK621(0)
            Else
                ' gﾈﾝｹﾞﾂ is a Date and is compared with the cutoff string. Month 2018/03/01 runs
                ' GF0CHK521. Month 2018/04/01 equals the cutoff and runs GF0CHK621, as does every
                ' later month.
                cs.GF0CHK521(0)
            End If

            '実入力のエラーチェック
            cs.GNERR作(30)

            '相比較チェック
            If cm.Exist(1, "EGFC039", "GNERR", "ERRCD", "正誤 = '×'") Then
                ' Comparison checks flag both fields of a pair and turn both backgrounds to the
                ' same colour. They write ERR without testing the label, so when two codes share a
                ' field the label still reads ERR.
                F69MK.Text = "ERR"
                F75MK.Text = "ERR"
                intErr = intErr + 1
                ' Keeps F69 only if no earlier block has already set f. Later blocks then leave f
                ' alone.
                If f Is Nothing Then f = F69
                F69.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                F75.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cm.Exist(1, "EGFC040", "GNERR", "ERRCD", "正誤 = '×'") Then
                F87MK.Text = "ERR"
                F94MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F87
                F87.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                F94.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cm.Exist(1, "EGFC050", "GNERR", "ERRCD", "正誤 = '×'") Then
                F120MK.Text = "ERR"
                F121MK.Text = "ERR"
                ' intErr counts check codes that fire, not marked fields. If EGFC050 and EGFC260
                ' both fire, F120MK shows ERR once while intErr rises from 0 to 2.
                intErr = intErr + 1
                If f Is Nothing Then f = F120
                F120.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                F121.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            ' EGFC260 shares F120 with EGFC050 and F123 with EGFC051. All three can fire in one
            ' run and each adds one to intErr.
            If cm.Exist(1, "EGFC260", "GNERR", "ERRCD", "正誤 = '×'") Then
                F120MK.Text = "ERR"
                F123MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F120
                F120.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                F123.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            ' EGFC261 is the only code in this block that marks F122 and F125.
            If cm.Exist(1, "EGFC261", "GNERR", "ERRCD", "正誤 = '×'") Then
                F122MK.Text = "ERR"
                F125MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F122
                F122.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                F125.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            ' EGFC051 marks F123 and F124. EGFC300, read further down from the cutoff month, marks
            ' the same pair.
            If cm.Exist(1, "EGFC051", "GNERR", "ERRCD", "正誤 = '×'") Then
                F123MK.Text = "ERR"
                F124MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F123
                F123.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                F124.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            '単項目チェック

            If cm.Exist(1, "EGFC026", "GNERR", "ERRCD", "正誤 = '×'") Then
                ' Single-item checks only set the mark label. Unlike the comparison checks, they
                ' change no background colour.
                F68MK.Text = "ERR"
                ' The fields in this block (F68, F74, F80, F70, F82, F86, F93, F100, F88, F102,
                ' F76, F95) are set ReadOnly in Page_Load. Their flag only shows on the mark
                ' label.
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC027", "GNERR", "ERRCD", "正誤 = '×'") Then
                F74MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC028", "GNERR", "ERRCD", "正誤 = '×'") Then
                F80MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC029", "GNERR", "ERRCD", "正誤 = '×'") Then
                F70MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC030", "GNERR", "ERRCD", "正誤 = '×'") Then
                F82MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC031", "GNERR", "ERRCD", "正誤 = '×'") Then
                F86MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC032", "GNERR", "ERRCD", "正誤 = '×'") Then
                F93MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC033", "GNERR", "ERRCD", "正誤 = '×'") Then
                F100MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC034", "GNERR", "ERRCD", "正誤 = '×'") Then
                F88MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC035", "GNERR", "ERRCD", "正誤 = '×'") Then
                F102MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC042", "GNERR", "ERRCD", "正誤 = '×'") Then
                F76MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC043", "GNERR", "ERRCD", "正誤 = '×'") Then
                F95MK.Text = "ERR"
                intErr = intErr + 1
            End If

            '相比較チェック

            If cm.Exist(1, "EGFC173", "GNERR", "ERRCD", "正誤 = '×'") Then
                ' This block checks the F5xx fields that Sql_Update_Set_02 writes to GETUF04. It
                ' follows the same rule as the earlier comparison block: both fields of a pair are
                ' marked and coloured.
                F528MK.Text = "ERR"
                F520MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F520
                F520.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                F528.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cm.Exist(1, "EGFC174", "GNERR", "ERRCD", "正誤 = '×'") Then
                F529MK.Text = "ERR"
                F521MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F521
                F521.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                F529.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            ' EGFC266 marks F521 alone, which EGFC174 and EGFC302 can also mark. Each code that
            ' fires is counted once.
            If cm.Exist(1, "EGFC266", "GNERR", "ERRCD", "正誤 = '×'") Then
                F521MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F521
                F521.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cm.Exist(1, "EGFC267", "GNERR", "ERRCD", "正誤 = '×'") Then
                ' EGFC267 is the only check that marks F537, and it colours that one field.
                F537MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F537
                F537.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cm.Exist(1, "EGFC167", "GNERR", "ERRCD", "正誤 = '×'") Then
                ' EGFC167 to EGFC172 mark F519, F527, F535, F523, F531 and F539, which Page_Load
                ' makes ReadOnly. As in the single-item block, only the mark label changes.
                F519MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC168", "GNERR", "ERRCD", "正誤 = '×'") Then
                F527MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC169", "GNERR", "ERRCD", "正誤 = '×'") Then
                F535MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC170", "GNERR", "ERRCD", "正誤 = '×'") Then
                ' EGFC170 and EGFC175 below both write ERR into F523MK. When both fire, the label
                ' shows ERR once and intErr goes up by two.
                F523MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC171", "GNERR", "ERRCD", "正誤 = '×'") Then
                F531MK.Text = "ERR"
                intErr = intErr + 1
            End If
            If cm.Exist(1, "EGFC172", "GNERR", "ERRCD", "正誤 = '×'") Then
                F539MK.Text = "ERR"
                intErr = intErr + 1
            End If
            ' EGFC175 marks F523 as EGFC170 does, but also highlights the field.
            If cm.Exist(1, "EGFC175", "GNERR", "ERRCD", "正誤 = '×'") Then
                F523MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F523
                F523.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cm.Exist(1, "EGFC176", "GNERR", "ERRCD", "正誤 = '×'") Then
                ' EGFC176 marks F539 like EGFC172 does, and also colours F539 and may take f.
                F539MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F539
                F539.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' From the cutoff month the paired checks EGFC297 to EGFC302 are also read. They share
            ' fields with the earlier comparison checks, for example EGFC297 with EGFC039 on F69
            ' and F75.
            If (gﾈﾝｹﾞﾂ >= "2018/04/01") Then
                '項目毎のエラーの場合
                If cm.Exist(1, "EGFC297", "GNERR", "ERRCD", "正誤 = '×'") Then
                    ' Each code's '×' block runs before its '△' block, and marks are only written
                    ' into empty labels. An ERR set by any earlier check is therefore never
                    ' replaced, and CHK never hides ERR. If a '△' block were moved above its '×'
                    ' block, CHK would stay in place of ERR.
                    If F69MK.Text = "" Then F69MK.Text = "ERR"
                    ' Whichever code reaches F75MK first decides its text. If EGFC039 already
                    ' wrote ERR, this line leaves it unchanged.
                    If F75MK.Text = "" Then F75MK.Text = "ERR"
                    ' intErr goes up even when both labels were already ERR, so a month where
                    ' EGFC039 and EGFC297 both fire adds two.
                    intErr = intErr + 1
                    If f Is Nothing Then f = F69
                    F69.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F75.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' A '△' hit marks CHK and highlights the pair but leaves intErr unchanged, so
                ' warnings show on screen without adding to the error count.
                If cm.Exist(1, "EGFC297", "GNERR", "ERRCD", "正誤 = '△'") Then
                    ' When the same code has both a '×' and a '△' row, the '×' block runs first
                    ' and fills both labels, so the test here fails and the labels stay ERR.
                    If F69MK.Text = "" Then F69MK.Text = "CHK"
                    If F75MK.Text = "" Then F75MK.Text = "CHK"
                    If f Is Nothing Then f = F69
                    F69.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F75.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If

                ' EGFC298 pairs with EGFC040 on F87 and F94.
                If cm.Exist(1, "EGFC298", "GNERR", "ERRCD", "正誤 = '×'") Then
                    If F87MK.Text = "" Then F87MK.Text = "ERR"
                    If F94MK.Text = "" Then F94MK.Text = "ERR"
                    intErr = intErr + 1
                    If f Is Nothing Then f = F87
                    F87.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F94.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGFC298", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If F87MK.Text = "" Then F87MK.Text = "CHK"
                    If F94MK.Text = "" Then F94MK.Text = "CHK"
                    If f Is Nothing Then f = F87
                    F87.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F94.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If

                ' EGFC299 pairs with EGFC050 on F120 and F121.
                If cm.Exist(1, "EGFC299", "GNERR", "ERRCD", "正誤 = '×'") Then
                    If F120MK.Text = "" Then F120MK.Text = "ERR"
                    If F121MK.Text = "" Then F121MK.Text = "ERR"
                    intErr = intErr + 1
                    If f Is Nothing Then f = F120
                    F120.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F121.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGFC299", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If F120MK.Text = "" Then F120MK.Text = "CHK"
                    If F121MK.Text = "" Then F121MK.Text = "CHK"
                    If f Is Nothing Then f = F120
                    F120.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F121.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If

                ' EGFC300 pairs with EGFC051 on F123 and F124.
                If cm.Exist(1, "EGFC300", "GNERR", "ERRCD", "正誤 = '×'") Then
                    If F123MK.Text = "" Then F123MK.Text = "ERR"
                    If F124MK.Text = "" Then F124MK.Text = "ERR"
                    intErr = intErr + 1
                    If f Is Nothing Then f = F123
                    F123.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F124.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGFC300", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If F123MK.Text = "" Then F123MK.Text = "CHK"
                    If F124MK.Text = "" Then F124MK.Text = "CHK"
                    If f Is Nothing Then f = F123
                    F123.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F124.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If


                ' EGFC301 marks the same F528 and F520 pair as EGFC173. The empty-label guard
                ' keeps an ERR already set there.
                If cm.Exist(1, "EGFC301", "GNERR", "ERRCD", "正誤 = '×'") Then
                    If F528MK.Text = "" Then F528MK.Text = "ERR"
                    If F520MK.Text = "" Then F520MK.Text = "ERR"
                    intErr = intErr + 1
                    If f Is Nothing Then f = F520
                    F528.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F520.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGFC301", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If F528MK.Text = "" Then F528MK.Text = "CHK"
                    If F520MK.Text = "" Then F520MK.Text = "CHK"
                    If f Is Nothing Then f = F520
                    F528.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F520.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If

                ' EGFC302 pairs with EGFC174 on F529 and F521. It can also meet EGFC266 on F521.
                If cm.Exist(1, "EGFC302", "GNERR", "ERRCD", "正誤 = '×'") Then
                    If F529MK.Text = "" Then F529MK.Text = "ERR"
                    If F521MK.Text = "" Then F521MK.Text = "ERR"
                    intErr = intErr + 1
                    If f Is Nothing Then f = F521
                    F529.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F521.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                If cm.Exist(1, "EGFC302", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If F529MK.Text = "" Then F529MK.Text = "CHK"
                    If F521MK.Text = "" Then F521MK.Text = "CHK"
                    If f Is Nothing Then f = F521
                    F529.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F521.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
            End If
            '-------------------------
            '  エラーコメント変数へ退避
            '-------------------------
            エラー表示.Visible = True
            エラー数.Text = intErr
            ' gikbn1 is set on pm before pm goes into the session, and both happen before the
            ' print window is opened.
            pm.gikbn1 = 1

            ' Session("Param") is the same key Page_Load reads pm from, so the changed gikbn1
            ' stays with pm on later requests of this session.
            Session("Param") = pm

            ' The print window opens after every run that gets this far, also when no error was
            ' found.
            Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")

            'エラーメッセージ 
            エラー表示.Text = "エラー　" & intErr.ToString("#0") & " 件"
            bRtn = True

        Catch ex As Exception
            'エラー時の処理の記述
            JMsgBox("Data_Check", ex.Message)
            ' Highlights are reset again on failure, but marks written before the failure stay.
            ' The count, the message and the print window are reached only when no exception came
            ' first.
            Call BkColorReset()
        Finally
            ' Runs on both the success and the failure path, pairing with the Open above.
            cs.Close()
        End Try
        ' On the exception path bRtn is still False here, because the line that sets it to True
        ' comes after every call that can throw.
        Return bRtn
    End Function

    ''' <summary>
    ''' Builds the select that loads one month's saved record for the current prefecture and insurer
    ''' from five tables.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' The string is built in column order, and each column is given an alias of its table
        ' prefix and its own name, so the reader can find values by alias.
        Dim strReturn As String = ""
        '基本情報(印刷処理時)
        strReturn = "select "


        ' TUKI, NENDO, TCD and HCD come from tb1 only. The joins make the same values hold in tb2
        ' to tb5 for TCD, HCD and TUKI.
        strReturn &= " tb1.TUKI as tb1_TUKI"
        strReturn &= ",tb1.NENDO as tb1_NENDO"
        strReturn &= ",tb1.TCD as tb1_TCD"
        strReturn &= ",tb1.HCD as tb1_HCD"
        strReturn &= ",tb1.G0F097 as tb1_G0F097"
        strReturn &= ",tb1.G0F090 as tb1_G0F090"
        strReturn &= ",tb1.G0F083 as tb1_G0F083"
        strReturn &= ",tb1.G0F077 as tb1_G0F077"
        strReturn &= ",tb1.G0F071 as tb1_G0F071"
        strReturn &= ",tb1.G0F065 as tb1_G0F065"
        strReturn &= ",tb1.G0F066 as tb1_G0F066"
        strReturn &= ",tb1.G0F072 as tb1_G0F072"
        strReturn &= ",tb1.G0F073 as tb1_G0F073"
        strReturn &= ",tb1.G0F075 as tb1_G0F075"
        strReturn &= ",tb1.G0F121 as tb1_G0F121"
        strReturn &= ",tb1.G0F127 as tb1_G0F127"
        strReturn &= ",tb1.G0F067 as tb1_G0F067"
        strReturn &= ",tb1.G0F069 as tb1_G0F069"
        strReturn &= ",tb1.G0F120 as tb1_G0F120"
        strReturn &= ",tb1.G0F126 as tb1_G0F126"
        strReturn &= ",tb1.G0F078 as tb1_G0F078"
        strReturn &= ",tb1.G0F079 as tb1_G0F079"
        strReturn &= ",tb1.G0F081 as tb1_G0F081"
        strReturn &= ",tb1.G0F122 as tb1_G0F122"
        strReturn &= ",tb1.G0F128 as tb1_G0F128"
        strReturn &= ",tb1.G0F084 as tb1_G0F084"
        strReturn &= ",tb1.G0F085 as tb1_G0F085"
        strReturn &= ",tb1.G0F087 as tb1_G0F087"
        strReturn &= ",tb1.G0F123 as tb1_G0F123"
        strReturn &= ",tb1.G0F129 as tb1_G0F129"
        strReturn &= ",tb1.G0F091 as tb1_G0F091"
        strReturn &= ",tb1.G0F092 as tb1_G0F092"
        strReturn &= ",tb1.G0F094 as tb1_G0F094"
        strReturn &= ",tb1.G0F124 as tb1_G0F124"
        strReturn &= ",tb1.G0F130 as tb1_G0F130"
        strReturn &= ",tb1.G0F098 as tb1_G0F098"
        strReturn &= ",tb1.G0F099 as tb1_G0F099"
        strReturn &= ",tb1.G0F101 as tb1_G0F101"
        strReturn &= ",tb1.G0F125 as tb1_G0F125"
        strReturn &= ",tb1.G0F131 as tb1_G0F131"
        strReturn &= ",tb1.G0F068 as tb1_G0F068"
        strReturn &= ",tb1.G0F074 as tb1_G0F074"
        strReturn &= ",tb1.G0F080 as tb1_G0F080"
        strReturn &= ",tb1.G0F086 as tb1_G0F086"
        strReturn &= ",tb1.G0F093 as tb1_G0F093"
        strReturn &= ",tb1.G0F100 as tb1_G0F100"
        strReturn &= ",tb1.G0F070 as tb1_G0F070"
        strReturn &= ",tb1.G0F076 as tb1_G0F076"
        strReturn &= ",tb1.G0F082 as tb1_G0F082"
        strReturn &= ",tb1.G0F088 as tb1_G0F088"
        strReturn &= ",tb1.G0F095 as tb1_G0F095"
        strReturn &= ",tb1.G0F102 as tb1_G0F102"
        strReturn &= ",tb1.MSG301 as tb1_MSG301"
        strReturn &= ",tb1.MSG302 as tb1_MSG302"
        strReturn &= ",tb1.MSG303 as tb1_MSG303"
        ' tb2 (GETUF04) supplies the F5xx columns that Sql_Update_Set_02 writes back.
        strReturn &= ",tb2.G0F532 as tb2_G0F532"
        strReturn &= ",tb2.G0F524 as tb2_G0F524"
        strReturn &= ",tb2.G0F516 as tb2_G0F516"
        strReturn &= ",tb2.G0F517 as tb2_G0F517"
        strReturn &= ",tb2.G0F525 as tb2_G0F525"
        strReturn &= ",tb2.G0F526 as tb2_G0F526"
        strReturn &= ",tb2.G0F528 as tb2_G0F528"
        strReturn &= ",tb2.G0F529 as tb2_G0F529"
        strReturn &= ",tb2.G0F530 as tb2_G0F530"
        strReturn &= ",tb2.G0F518 as tb2_G0F518"
        strReturn &= ",tb2.G0F520 as tb2_G0F520"
        strReturn &= ",tb2.G0F521 as tb2_G0F521"
        strReturn &= ",tb2.G0F522 as tb2_G0F522"
        strReturn &= ",tb2.G0F533 as tb2_G0F533"
        strReturn &= ",tb2.G0F534 as tb2_G0F534"
        strReturn &= ",tb2.G0F536 as tb2_G0F536"
        strReturn &= ",tb2.G0F537 as tb2_G0F537"
        strReturn &= ",tb2.G0F538 as tb2_G0F538"
        strReturn &= ",tb2.G0F519 as tb2_G0F519"
        strReturn &= ",tb2.G0F527 as tb2_G0F527"
        strReturn &= ",tb2.G0F535 as tb2_G0F535"
        strReturn &= ",tb2.G0F523 as tb2_G0F523"
        strReturn &= ",tb2.G0F531 as tb2_G0F531"
        strReturn &= ",tb2.G0F539 as tb2_G0F539"
        ' Every table has an UPDCHK column, so the tbN_ prefix keeps the five values apart in the
        ' result. tb3 to tb5 contribute nothing else.
        strReturn &= ",tb1.UPDCHK as tb1_UPDCHK"
        strReturn &= ",tb2.UPDCHK as tb2_UPDCHK"
        strReturn &= ",tb3.UPDCHK as tb3_UPDCHK"
        strReturn &= ",tb4.UPDCHK as tb4_UPDCHK"
        strReturn &= ",tb5.UPDCHK as tb5_UPDCHK"

        ' GETUF0 is the driving table. The month is found through its key and the other four
        ' tables are joined to it.
        strReturn &= " from GETUF0 as tb1"
        ' All joins are inner joins on TCD, HCD and TUKI. A month missing its row in any one of
        ' the four joined tables returns no row at all.
        strReturn &= " inner join GETUF04 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        strReturn &= " inner join GETUF02 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        strReturn &= " inner join GETUF03 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        strReturn &= " inner join GETUF05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
        ' Only tb1 is filtered, and the join keys carry the filter to the other tables. With
        ' prefecture 13 and insurer 5 the condition reads "where tb1.TCD = 13 and tb1.HCD = 5 and
        ' tb1.TUKI = '…'", with the numbers unquoted and the month in quotes.
        strReturn &= "  where tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and tb1.TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        ' The statement ends with a semicolon and is run as one text through ExecuteSql2 in
        ' Data_Set.
        strReturn &= ";"
        Return strReturn
    End Function
    ''' <summary>
    ''' pName を別ウィンドウ（名前 pTitle）で開く
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' The Random key lets more than one startup script be registered in one response.
        ' ClientScript keeps only the first script registered under a given type and key. For
        ' example, Next(99999) returning 42 gives the key "Key00042".
        Dim Id As New Random
        ' pTitle becomes the window name in window.open, so opening another page with the same
        ' title reuses that browser window. pName is placed inside single quotes in the script.
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & Id.Next(99999).ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' メッセージボックス表示（pMsg1 と pMsg2 を２行で）
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds, single quotes and double quotes are removed so that pMsg2
        ' fits inside the single-quoted alert literal and on one script line. pMsg1 is used
        ' unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed. If JMsgBox is called twice in one response, only the first
        ' message is registered and shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    ''' <summary>
    ''' 初期表示：セッションの条件（年月・都道府県・保険者）の行を読み（なければ追加して）画面に出す
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so the lines below never run
            ' with pm unset.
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
        ' The key joins the year, year-month, two-digit prefecture, three-digit insurer and
        ' two-digit gdiv. Example: fiscal year 2018/04/01, month 2018/05/01, prefecture 13,
        ' insurer 5, gdiv 1 give "20182018051300501". Sql_Insert_Prm stores it as CHKKEY.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        If Session("UpdChk") IsNot Nothing Then
            ' gupdchk keeps the UPDCHK values that Data_Update compares with. Without this session
            ' value a postback would have nothing to compare.
            gupdchk = Session("UpdChk")
        End If

        ' Everything in this block runs only on the first load. Later postbacks keep what was set
        ' here through the view state of the controls.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With gLock = 1 the page is view-only: register and check are hidden, and back has no
            ' confirm, so 戻るボタン_Click goes straight to the menu.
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
            For Each tb As TextBox In {F68, F74, F80, F86, F93, F100, F70, F76, F82, F88, F95, F102, F519, F527, F535, F523, F531, F539, エラー表示}
                ' The computed fields and the error text box are made ReadOnly here.
                ' Sql_Update_Set_01 and _02 still write the computed fields back from their text.
                tb.ReadOnly = True
            Next
            '保険者（様式３・５・６）は集計表を使わない
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                集計表.Visible = False
            End If
            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式６", "様式１２")
            集計表.Text = "集計表"
            ' Insurers 1 to 299, 999 and 0 show the treatment month three months back, and others
            ' two. Example: month 2018/05 with insurer 100 gives "2月診療分", and with insurer 500
            ' gives "3月診療分".
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-3).ToString("M月") & "診療分"
            Else
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-2).ToString("M月") & "診療分"
            End If
            診療月.Visible = False
            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月") & "（" & 診療月.Text & "）"
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            '都道府県名・保険者名
            Dim mdb As New OdbcDbIf
            ' This connection is used only for the two name lookups and is disposed right after
            ' the query.
            mdb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The placeholders are positional: prefecture, prefecture, insurer. Both scalar
            ' subqueries sit in one SELECT with no FROM, so the result has one row even when a
            ' master row is missing.
            Dim mdt As DataTable = mdb.ExecuteParam("SELECT (SELECT TNM FROM 都道府県ﾏｽﾀ WHERE TCD = ?), (SELECT HNM FROM 保険者マスタ WHERE TCD = ? AND HCD = ?)", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            mdb.Dispose()
            ' A missing master entry comes back as DBNull, and ToString turns that into an empty
            ' name rather than an error.
            TNM.Text = mdt.Rows(0)(0).ToString
            HNM.Text = mdt.Rows(0)(1).ToString
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

            ' Data_Set runs after the header fields are filled. It is the only place on this page
            ' that loads the stored figures.
            Call Data_Set()
        End If
    End Sub

    ''' <summary>
    ''' 行を読んで画面に出す。なければ空の行を追加して読み直す
    ''' </summary>
    Private Function Data_Set() As Boolean
        ' dbReader is declared outside the Try so the success path can dispose it after either
        ' branch.
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim odbcDB As New OdbcDbIf
        Dim Success As Boolean = False
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
            ' The key is unique per month, so at most one row is expected and only the first row
            ' is read.
            If dbReader.HasRows Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            Else
                ' The first reader is disposed before Data_Insert opens its own connection and
                ' before the select runs again.
                dbReader.Dispose()
                ' The result of Data_Insert is not checked. The second read decides: if there is
                ' still no row, Gamen_Set is skipped and Success is still True.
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
            ' A failure shows a message and returns False. Page_Load does not check the result.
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
            ' Trans is set before BeginTransaction, so the Catch tries a rollback for any failure
            ' after the connect.
            Trans = True
            odbcDB.BeginTransaction()
            ' Each Sql_Insert_Set_NN call replaces prm through ByRef before its ExecuteParam, so
            ' every statement gets its own six values.
            Dim prm As Object() = Nothing
            odbcDB.ExecuteParam(Sql_Insert_Set_01(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_02(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_03(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_04(prm), prm)
            ' All five key rows are committed together. A failure on any table rolls back the
            ' earlier inserts, which keeps the inner joins in Sql_Select_Set from finding only
            ' part of a month.
            odbcDB.ExecuteParam(Sql_Insert_Set_05(prm), prm)
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            Success = True
        Catch ex As Exception
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
            ' The same message is shown for every kind of failure, whether a duplicate row from
            ' another user or any other error.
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
        ' The new UPDCHK is the time to the second plus the milliseconds, cut to 20 characters.
        ' For example, "2018/05/01 10:20:30" plus "123" becomes "2018/05/01 10:20:301", so only
        ' the first millisecond digit is kept.
        gupdchk(0) = transdt.ToString("yyyy/MM/dd HH:mm:ss") & transdt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Trans = True
            odbcDB.BeginTransaction()
            Dim prm As Object() = Nothing
            Dim sql As String
            ' gupdchk(0) must be set before the SQL is built, because Sql_Update_Prm reads it as
            ' the first parameter of both statements.
            sql = Sql_Update_Set_01(prm)
            ' Zero rows back means UPDCHK no longer matches what was read, so the Throw rolls back
            ' the whole transaction. Throwing at the second table also undoes the first.
            If odbcDB.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_02(prm)
            If odbcDB.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            ' Only after the commit do both old values take the new stamp, so a second register on
            ' the same page matches the rows just written. On failure gupdchk(1) and (2) keep
            ' their old values.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The array is stored in the session so that Page_Load restores it on the next
            ' postback.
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
    ''' GETUF0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        ' Data_Insert runs the five builders in the order GETUF0, GETUF04, GETUF02, GETUF03,
        ' GETUF05. All five share one key, so the order changes nothing but which insert fails
        ' first.
        Return Sql_Insert_Prm("GETUF0", prm)
    End Function

    ''' <summary>
    ''' GETUF04 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_02(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUF04", prm)
    End Function

    ''' <summary>
    ''' GETUF02 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_03(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUF02", prm)
    End Function

    ''' <summary>
    ''' GETUF03 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_04(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUF03", prm)
    End Function

    ''' <summary>
    ''' GETUF05 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_05(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUF05", prm)
    End Function

    ''' <summary>
    ''' GETUF0 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01(ByRef prm As Object()) As String
        ' GETUF0 gets 51 columns: 48 TextBox fields parsed as numbers and three remarks passed as
        ' strings. gupdchk(1) is the UPDCHK this table had when it was read.
        Return Sql_Update_Prm("GETUF0", New Object(,) {
            {"G0F065", F65},
            {"G0F071", F71},
            {"G0F077", F77},
            {"G0F083", F83},
            {"G0F090", F90},
            {"G0F097", F97},
            {"G0F066", F66},
            {"G0F072", F72},
            {"G0F078", F78},
            {"G0F084", F84},
            {"G0F091", F91},
            {"G0F098", F98},
            {"G0F067", F67},
            {"G0F073", F73},
            {"G0F079", F79},
            {"G0F085", F85},
            {"G0F092", F92},
            {"G0F099", F99},
            {"G0F068", F68},
            {"G0F074", F74},
            {"G0F080", F80},
            {"G0F086", F86},
            {"G0F093", F93},
            {"G0F100", F100},
            {"G0F069", F69},
            {"G0F075", F75},
            {"G0F081", F81},
            {"G0F087", F87},
            {"G0F094", F94},
            {"G0F101", F101},
            {"G0F120", F120},
            {"G0F121", F121},
            {"G0F122", F122},
            {"G0F123", F123},
            {"G0F124", F124},
            {"G0F125", F125},
            {"G0F126", F126},
            {"G0F127", F127},
            {"G0F128", F128},
            {"G0F129", F129},
            {"G0F130", F130},
            {"G0F131", F131},
            {"G0F070", F70},
            {"G0F076", F76},
            {"G0F082", F82},
            {"G0F088", F88},
            {"G0F095", F95},
            {"G0F102", F102},
            {"MSG301", 備考１01.Text},
            {"MSG302", 備考１02.Text},
            {"MSG303", 備考１03.Text}}, gupdchk(1), prm)
    End Function

    ''' <summary>
    ''' GETUF04 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_02(ByRef prm As Object()) As String
        ' GETUF04 gets 24 TextBox fields, all parsed as numbers, and is checked against
        ' gupdchk(2).
        Return Sql_Update_Prm("GETUF04", New Object(,) {
            {"G0F516", F516},
            {"G0F524", F524},
            {"G0F532", F532},
            {"G0F517", F517},
            {"G0F525", F525},
            {"G0F533", F533},
            {"G0F518", F518},
            {"G0F526", F526},
            {"G0F534", F534},
            {"G0F519", F519},
            {"G0F527", F527},
            {"G0F535", F535},
            {"G0F520", F520},
            {"G0F528", F528},
            {"G0F536", F536},
            {"G0F521", F521},
            {"G0F529", F529},
            {"G0F537", F537},
            {"G0F522", F522},
            {"G0F530", F530},
            {"G0F538", F538},
            {"G0F523", F523},
            {"G0F531", F531},
            {"G0F539", F539}}, gupdchk(2), prm)
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The Boolean result is not used here. The screen shows all feedback through marks, the
        ' count and the message box.
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Gamen_Check runs before any database work. If it returns False, nothing is written and
        ' the confirm on back is kept.
        If Gamen_Check() = False Then
            Exit Sub
        End If
        ' When the update fails, the confirm on back is kept, so leaving the page is still treated
        ' as a cancel.
        If Data_Update() = False Then
            Exit Sub
        End If
        戻るボタン.OnClientClick = ""
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Insurers 1 to 887 get GF0画52.pdf and all others GF0画52S.pdf, the same split Page_Load
        ' uses for the form name.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GF0画52.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GF0画52S.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 戻る：登録済なら状況を進めてログ、登録していなければ（月年有無表の様式のフラグが 0 のとき）追加した行を消す
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When locked, the redirect ends the response here, so no status change, deletion or log
        ' happens.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick means the register button succeeded on this page. Otherwise the
        ' visit counts as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim gs As New GanClass
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                '市町村（1～299）の 2026/03 までは Ｆ表（２）が最後の様式なので入力済（ﾁｪｯｸF = 1）にする（Ｃ表（３）と同じ）
                Call gs.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 And gﾈﾝｹﾞﾂ < CDate("2026/04/01"), 1, 0))
            Else
                ' Insurers outside 1 to 887 call GSK戻 with only the prefecture and month.
                Call gs.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            ' The log entry is the same for both insurer ranges.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｆ表（２）", "")
        Else
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                ' FLG06 is the flag column read from 月年有無表 for this form.
                Dim flg As String = "FLG06"
                '月年有無表のフラグが 0 の時のみ、開いたときに追加した行を消す
                Dim odbcDB As New OdbcDbIf
                odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
                ' DIV is fixed at 1 in this lookup, while the delete below does not filter on DIV.
                Dim dt As DataTable = odbcDB.ExecuteParam("SELECT " & flg & " FROM 月年有無表 WHERE TUKI = ? AND TCD = ? AND HCD = ? AND DIV = 1", gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                ' No flag row, or a flag whose Val is 0 (including empty text), counts as not
                ' registered. Any nonzero flag keeps the rows.
                If dt.Rows.Count = 0 OrElse Val(dt.Rows(0)(0).ToString) = 0 Then
                    For Each tbl As String In {"GETUF0", "GETUF02", "GETUF03", "GETUF04", "GETUF05"}
                        ' Each table is deleted by its own statement with no transaction around
                        ' the five, keyed on NENDO as well as TUKI, TCD and HCD.
                        odbcDB.ExecuteParam("DELETE FROM " & tbl & " WHERE NENDO = ? AND TUKI = ? AND TCD = ? AND HCD = ?", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                    Next
                End If
                odbcDB.Disconnect()
                odbcDB.Dispose()
            End If
            ' The cancel log is written even for insurers outside 1 to 887 and when the flag kept
            ' the rows.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｆ表（２）（キャンセル）", "")
        End If
        ' Both paths end here, so the page always leaves for gmenu, or for GMENU11.aspx when gmenu
        ' is empty.
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' 表 tbl にキー行（年度・年月・都道府県・保険者・区分・チェックキー）を追加する INSERT。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Prm(ByVal tbl As String, ByRef prm As Object()) As String
        ' The six values line up with the six placeholders in the column order below. SEL and
        ' CDATE are written as literals in the SQL.
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' The UPDATE is wrapped in a WITH that returns UPDCHK, so ExecuteParam gives back one row
        ' per updated row. Data_Update reads zero rows as a mismatch.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        ' The new stamp goes first because SET UPDCHK = ? is the first placeholder.
        Dim p As New List(Of Object) From {gupdchk(0)}
        ' GetUpperBound(0) is one less than the row count: 50 for the 51 rows of GETUF0 and 23 for
        ' the 24 rows of GETUF04.
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' A TextBox value is parsed as Decimal. Thousands separators are accepted ("1,000"
            ' gives 1000), but empty or non-numeric text throws, which Data_Update catches and
            ' rolls back. Other values such as the remark strings are passed unchanged.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        ' The WHERE filters on TCD, HCD, TUKI and the old UPDCHK only.
        Sql &= " WHERE TCD = ? AND HCD = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' The four key values come last, in WHERE order. For GETUF0 that makes 1 + 51 + 4 = 56
        ' parameters for 56 placeholders, and for GETUF04 1 + 24 + 4 = 29.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, oldchk})
        prm = p.ToArray
        Return Sql
    End Function

End Class
