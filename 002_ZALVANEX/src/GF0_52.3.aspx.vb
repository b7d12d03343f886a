Partial Public Class GF0画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' データチェック処理
    ''' </summary>
    Private Function Data_Check() As Boolean
        Call BkColorReset()
        Dim bRtn As Boolean = False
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

        Dim f As System.Web.UI.WebControls.TextBox = Nothing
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
                cs.GF0CHK521(0)
            End If

            '実入力のエラーチェック
            cs.GNERR作(30)

            '相比較チェック
            If cm.Exist(1, "EGFC039", "GNERR", "ERRCD", "正誤 = '×'") Then
                F69MK.Text = "ERR"
                F75MK.Text = "ERR"
                intErr = intErr + 1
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
            If cm.Exist(1, "EGFC260", "GNERR", "ERRCD", "正誤 = '×'") Then
                F120MK.Text = "ERR"
                F123MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F120
                F120.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                F123.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cm.Exist(1, "EGFC261", "GNERR", "ERRCD", "正誤 = '×'") Then
                F122MK.Text = "ERR"
                F125MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F122
                F122.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                F125.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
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
                F537MK.Text = "ERR"
                intErr = intErr + 1
                If f Is Nothing Then f = F537
                F537.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cm.Exist(1, "EGFC167", "GNERR", "ERRCD", "正誤 = '×'") Then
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
                    If F75MK.Text = "" Then F75MK.Text = "ERR"
                    intErr = intErr + 1
                    If f Is Nothing Then f = F69
                    F69.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F75.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If
                ' A '△' hit marks CHK and highlights the pair but leaves intErr unchanged, so
                ' warnings show on screen without adding to the error count.
                If cm.Exist(1, "EGFC297", "GNERR", "ERRCD", "正誤 = '△'") Then
                    If F69MK.Text = "" Then F69MK.Text = "CHK"
                    If F75MK.Text = "" Then F75MK.Text = "CHK"
                    If f Is Nothing Then f = F69
                    F69.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                    F75.BackColor = Drawing.ColorTranslator.FromHtml("0xFF0000")
                End If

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
        Return bRtn
    End Function

    ''' <summary>
    ''' Builds the select that loads one month's saved record for the current prefecture and insurer
    ''' from five tables.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strReturn As String = ""
        '基本情報(印刷処理時)
        strReturn = "select "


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
        strReturn &= ";"
        Return strReturn
    End Function
    ''' <summary>
    ''' pName を別ウィンドウ（名前 pTitle）で開く
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim Id As New Random
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & Id.Next(99999).ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' メッセージボックス表示（pMsg1 と pMsg2 を２行で）
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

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
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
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
    ''' GETUF02 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_03() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUF02 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUF03 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_04() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUF03 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUF05 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_05() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUF05 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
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
        Sql = Sql & " G0F065 =  " & Decimal.Parse(F65.Text).ToString
        Sql = Sql & ",G0F071 =  " & Decimal.Parse(F71.Text).ToString
        Sql = Sql & ",G0F077 =  " & Decimal.Parse(F77.Text).ToString
        Sql = Sql & ",G0F083 =  " & Decimal.Parse(F83.Text).ToString
        Sql = Sql & ",G0F090 =  " & Decimal.Parse(F90.Text).ToString
        Sql = Sql & ",G0F097 =  " & Decimal.Parse(F97.Text).ToString
        Sql = Sql & ",G0F066 =  " & Decimal.Parse(F66.Text).ToString
        Sql = Sql & ",G0F072 =  " & Decimal.Parse(F72.Text).ToString
        Sql = Sql & ",G0F078 =  " & Decimal.Parse(F78.Text).ToString
        Sql = Sql & ",G0F084 =  " & Decimal.Parse(F84.Text).ToString
        Sql = Sql & ",G0F091 =  " & Decimal.Parse(F91.Text).ToString
        Sql = Sql & ",G0F098 =  " & Decimal.Parse(F98.Text).ToString
        Sql = Sql & ",G0F067 =  " & Decimal.Parse(F67.Text).ToString
        Sql = Sql & ",G0F073 =  " & Decimal.Parse(F73.Text).ToString
        Sql = Sql & ",G0F079 =  " & Decimal.Parse(F79.Text).ToString
        Sql = Sql & ",G0F085 =  " & Decimal.Parse(F85.Text).ToString
        Sql = Sql & ",G0F092 =  " & Decimal.Parse(F92.Text).ToString
        Sql = Sql & ",G0F099 =  " & Decimal.Parse(F99.Text).ToString
        Sql = Sql & ",G0F068 =  " & Decimal.Parse(F68.Text).ToString
        Sql = Sql & ",G0F074 =  " & Decimal.Parse(F74.Text).ToString
        Sql = Sql & ",G0F080 =  " & Decimal.Parse(F80.Text).ToString
        Sql = Sql & ",G0F086 =  " & Decimal.Parse(F86.Text).ToString
        Sql = Sql & ",G0F093 =  " & Decimal.Parse(F93.Text).ToString
        Sql = Sql & ",G0F100 =  " & Decimal.Parse(F100.Text).ToString
        Sql = Sql & ",G0F069 =  " & Decimal.Parse(F69.Text).ToString
        Sql = Sql & ",G0F075 =  " & Decimal.Parse(F75.Text).ToString
        Sql = Sql & ",G0F081 =  " & Decimal.Parse(F81.Text).ToString
        Sql = Sql & ",G0F087 =  " & Decimal.Parse(F87.Text).ToString
        Sql = Sql & ",G0F094 =  " & Decimal.Parse(F94.Text).ToString
        Sql = Sql & ",G0F101 =  " & Decimal.Parse(F101.Text).ToString
        Sql = Sql & ",G0F120 =  " & Decimal.Parse(F120.Text).ToString
        Sql = Sql & ",G0F121 =  " & Decimal.Parse(F121.Text).ToString
        Sql = Sql & ",G0F122 =  " & Decimal.Parse(F122.Text).ToString
        Sql = Sql & ",G0F123 =  " & Decimal.Parse(F123.Text).ToString
        Sql = Sql & ",G0F124 =  " & Decimal.Parse(F124.Text).ToString
        Sql = Sql & ",G0F125 =  " & Decimal.Parse(F125.Text).ToString
        Sql = Sql & ",G0F126 =  " & Decimal.Parse(F126.Text).ToString
        Sql = Sql & ",G0F127 =  " & Decimal.Parse(F127.Text).ToString
        Sql = Sql & ",G0F128 =  " & Decimal.Parse(F128.Text).ToString
        Sql = Sql & ",G0F129 =  " & Decimal.Parse(F129.Text).ToString
        Sql = Sql & ",G0F130 =  " & Decimal.Parse(F130.Text).ToString
        Sql = Sql & ",G0F131 =  " & Decimal.Parse(F131.Text).ToString
        Sql = Sql & ",G0F070 =  " & Decimal.Parse(F70.Text).ToString
        Sql = Sql & ",G0F076 =  " & Decimal.Parse(F76.Text).ToString
        Sql = Sql & ",G0F082 =  " & Decimal.Parse(F82.Text).ToString
        Sql = Sql & ",G0F088 =  " & Decimal.Parse(F88.Text).ToString
        Sql = Sql & ",G0F095 =  " & Decimal.Parse(F95.Text).ToString
        Sql = Sql & ",G0F102 =  " & Decimal.Parse(F102.Text).ToString
        Sql = Sql & ",MSG301 = '" & Replace(備考１01.Text, "'", "''") & "'"
        Sql = Sql & ",MSG302 = '" & Replace(備考１02.Text, "'", "''") & "'"
        Sql = Sql & ",MSG303 = '" & Replace(備考１03.Text, "'", "''") & "'"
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
        Sql = Sql & " G0F516 =  " & Decimal.Parse(F516.Text).ToString
        Sql = Sql & ",G0F524 =  " & Decimal.Parse(F524.Text).ToString
        Sql = Sql & ",G0F532 =  " & Decimal.Parse(F532.Text).ToString
        Sql = Sql & ",G0F517 =  " & Decimal.Parse(F517.Text).ToString
        Sql = Sql & ",G0F525 =  " & Decimal.Parse(F525.Text).ToString
        Sql = Sql & ",G0F533 =  " & Decimal.Parse(F533.Text).ToString
        Sql = Sql & ",G0F518 =  " & Decimal.Parse(F518.Text).ToString
        Sql = Sql & ",G0F526 =  " & Decimal.Parse(F526.Text).ToString
        Sql = Sql & ",G0F534 =  " & Decimal.Parse(F534.Text).ToString
        Sql = Sql & ",G0F519 =  " & Decimal.Parse(F519.Text).ToString
        Sql = Sql & ",G0F527 =  " & Decimal.Parse(F527.Text).ToString
        Sql = Sql & ",G0F535 =  " & Decimal.Parse(F535.Text).ToString
        Sql = Sql & ",G0F520 =  " & Decimal.Parse(F520.Text).ToString
        Sql = Sql & ",G0F528 =  " & Decimal.Parse(F528.Text).ToString
        Sql = Sql & ",G0F536 =  " & Decimal.Parse(F536.Text).ToString
        Sql = Sql & ",G0F521 =  " & Decimal.Parse(F521.Text).ToString
        Sql = Sql & ",G0F529 =  " & Decimal.Parse(F529.Text).ToString
        Sql = Sql & ",G0F537 =  " & Decimal.Parse(F537.Text).ToString
        Sql = Sql & ",G0F522 =  " & Decimal.Parse(F522.Text).ToString
        Sql = Sql & ",G0F530 =  " & Decimal.Parse(F530.Text).ToString
        Sql = Sql & ",G0F538 =  " & Decimal.Parse(F538.Text).ToString
        Sql = Sql & ",G0F523 =  " & Decimal.Parse(F523.Text).ToString
        Sql = Sql & ",G0F531 =  " & Decimal.Parse(F531.Text).ToString
        Sql = Sql & ",G0F539 =  " & Decimal.Parse(F539.Text).ToString
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(2) & "';"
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
            Call Window_Open("PDF/GF0画52.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GF0画52S.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 戻る：登録済なら状況を進めてログ、登録していなければ（月年有無表の様式のフラグが 0 のとき）追加した行を消す
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        If 戻るボタン.OnClientClick = "" Then
            Dim gs As New GanClass
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Call gs.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                Call gs.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｆ表（２）", "")
        Else
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Dim sql As String = ""
                sql &= "Delete From GETUF0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                sql &= "Delete From GETUF04 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                sql &= "Delete From GETUF02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                sql &= "Delete From GETUF03 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                sql &= "Delete From GETUF05 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                Dim flg As String = "FLG06"
                If cm.Refer2("月年有無表", flg, "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                    Dim odbcDB As New OdbcDbIf
                    odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
                    odbcDB.ExecuteSql5(sql, -1)
                    odbcDB.Disconnect()
                    odbcDB.Dispose()
                End If
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｆ表（２）（キャンセル）", "")
        End If
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

End Class
