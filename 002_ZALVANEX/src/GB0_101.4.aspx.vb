' Runs an error-check pass for the record selected by the page-level g-fields and marks each form
' field tied to a failed check, and separately builds the SELECT text that reads that record.
' Data_Check clears the previous marks and then hands the same key values to a ClsCheck instance.
' It calls three of that instance's methods in a fixed order. It then tests a fixed list of error
' codes against GNERR, writing "ERR" or "CHK" into the matching MK labels and recolouring the text
' boxes. Finally it stores the count, places pm in the session and opens the error print page.
' Sql_Select_Set uses the same four key fields to join GETUB0 and GETUB02 for one record.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls

Partial Public Class GB0画101
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every step inside the Try finishes, including opening the print
    ''' window. The initial False assignment is the result when an exception is caught. Each error
    ''' code that matches raises the count by one, so the count shown is the number of matched
    ''' codes, not the number of highlighted fields.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Called before any field is recoloured so that the highlights from an earlier run do not
        ' mix with this run's results. It is called again in the Catch.
        BkColorReset()

        Data_Check = False

        ' The check object is opened here, outside the Try. Only after this point does the Finally
        ' block close it.
        Dim C As New ClsCheck

        C.Open()
        ' The five key values are copied before GERRW削, GB0CHK81 and GNERR作 run, so those calls
        ' work on the same record that Sql_Select_Set selects.
        C.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        C.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        C.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        C.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        C.gdiv = gdiv

        ' Holds the first text box flagged in this run. Each block below assigns it only while it
        ' is still Nothing, so the earliest matching code in this fixed order wins.
        Dim FT As TextBox = Nothing

        ' Counter of matched error codes. Its final value is shown in both エラー数 and the エラー表示
        ' message.
        Dim intErr As Integer = 0

        Try
            intErr = 0

            ' Every MK label is blanked first, so a label keeps "ERR" or "CHK" only if a code in
            ' this run sets it again. Some labels cleared here, such as B41MK and B95MK, are never
            ' set later, so this method only ever leaves them empty.
            B21MK.Text = ""

            B22MK.Text = ""

            B41MK.Text = ""

            B42MK.Text = ""

            B43MK.Text = ""

            B72MK.Text = ""

            B73MK.Text = ""

            B74MK.Text = ""

            B75MK.Text = ""

            B77MK.Text = ""

            B78MK.Text = ""

            B79MK.Text = ""

            B80MK.Text = ""

            B81MK.Text = ""

            B82MK.Text = ""

            B83MK.Text = ""

            B85MK.Text = ""

            B95MK.Text = ""

            B96MK.Text = ""

            B102MK.Text = ""

            B108MK.Text = ""

            B109MK.Text = ""

            B110MK.Text = ""

            B111MK.Text = ""

            B112MK.Text = ""

            B113MK.Text = ""

            B114MK.Text = ""

            B119MK.Text = ""

            B123MK.Text = ""

            B124MK.Text = ""

            B129MK.Text = ""

            B133MK.Text = ""

            B134MK.Text = ""

            B139MK.Text = ""

            B140MK.Text = ""

            B152MK.Text = ""

            B154MK.Text = ""

            B156MK.Text = ""

            B159MK.Text = ""

            B175MK.Text = ""

            B176MK.Text = ""

            B177MK.Text = ""

            B186MK.Text = ""

            B187MK.Text = ""

            B188MK.Text = ""

            B189MK.Text = ""

            B220MK.Text = ""

            B221MK.Text = ""

            B231MK.Text = ""

            B233MK.Text = ""

            B247MK.Text = ""

            B305MK.Text = ""

            B306MK.Text = ""

            B310MK.Text = ""

            B311MK.Text = ""

            B312MK.Text = ""

            B313MK.Text = ""

            B318MK.Text = ""

            B319MK.Text = ""

            B320MK.Text = ""

            B322MK.Text = ""

            ' Reset after the labels are cleared so the first-flagged tracking starts fresh on
            ' each call.
            FT = Nothing

            ' These three calls run in this order before any GNERR lookup below. Every cm.Exist
            ' test that follows reads GNERR rows for error codes, so those rows need to be in
            ' place first.
            C.GERRW削()

            C.GB0CHK81(0)

            C.GNERR作(41)

            '     チェック処理    '
            '       エラーデータ処理     '
            '退避社員ERR

            If cm.Exist(1, "EGBC155", "GNERR", "ERRCD", "正誤 = '×'") Then

                ' One error code can mark two fields. Here both B220 and B231 get "ERR" and the
                ' colour, but intErr rises by only 1.
                B220MK.Text = "ERR"

                B231MK.Text = "ERR"

                ' Example: if EGBC157, EGBC024 and EGBC025 all match, B81 is marked once in
                ' appearance but intErr goes up by 3.
                intErr = intErr + 1

                ' When this is the first match, B220 becomes the recorded first field. It is the
                ' left-hand field of the pair.
                If FT Is Nothing Then
                    FT = B220
                End If

                ' Each flagged box gets the same colour string. The later BkColorReset call is
                ' what clears it.
                B220.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

                B231.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'トラス材退避ERR

            If cm.Exist(1, "EGBC129", "GNERR", "ERRCD", "正誤 = '×'") Then

                B175MK.Text = "ERR"

                B186MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B175
                End If

                B175.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

                B186.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ワイヤー300m以上ＥRR

            If cm.Exist(1, "EGBC135", "GNERR", "ERRCD", "正誤 = '×'") Then

                B176MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B176
                End If

                B176.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '工種ＥＲＲ

            If cm.Exist(1, "EGBC157", "GNERR", "ERRCD", "正誤 = '×'") Then

                ' B81 is flagged by this code and again by EGBC024 and EGBC025 below. Setting
                ' "ERR" again has no further effect on the label, but each match still adds to
                ' intErr.
                B81MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B81
                End If

                B81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '採用社員ERR

            If cm.Exist(1, "EGBC156", "GNERR", "ERRCD", "正誤 = '×'") Then

                B221MK.Text = "ERR"

                B233MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B221
                End If

                B221.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

                B233.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'トラス材採用ERR

            If cm.Exist(1, "EGBC130", "GNERR", "ERRCD", "正誤 = '×'") Then

                B177MK.Text = "ERR"

                B188MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B177
                End If

                B177.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

                B188.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ワイヤー・不明入力有

            If cm.Exist(1, "EGBC136", "GNERR", "ERRCD", "正誤 = '×'") Then

                B72MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B72
                End If

                B72.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ワイヤー・不明入力有

            If cm.Exist(1, "EGBC137", "GNERR", "ERRCD", "正誤 = '×'") Then

                ' B73 can also be flagged by EGBC159 further down. Either code alone is enough to
                ' mark it.
                B73MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B73
                End If

                B73.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ワイヤー・準不明入力有

            If cm.Exist(1, "EGBC138", "GNERR", "ERRCD", "正誤 = '×'") Then

                B75MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B75
                End If

                B75.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ワイヤー・準不明入力有

            If cm.Exist(1, "EGBC139", "GNERR", "ERRCD", "正誤 = '×'") Then

                B152MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B152
                End If

                B152.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            ' This code has no label comment of its own. It marks the same B81 field as EGBC157
            ' and EGBC025.
            If cm.Exist(1, "EGBC024", "GNERR", "ERRCD", "正誤 = '×'") Then

                B81MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B81
                End If

                B81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '工種・＊計入がある

            If cm.Exist(1, "EGBC025", "GNERR", "ERRCD", "正誤 = '×'") Then

                B81MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B81
                End If

                B81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '作業内容・＊計入がある

            If cm.Exist(1, "EGBC026", "GNERR", "ERRCD", "正誤 = '×'") Then

                B82MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B82
                End If

                B82.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '7301ERR

            If cm.Exist(1, "EGBC163", "GNERR", "ERRCD", "正誤 = '×'") Then

                ' EGBC163 and EGBC164 both map to B305, and EGBC165 and EGBC166 both map to B306.
                ' So each of these fields can add up to 2 to the count.
                B305MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B305
                End If

                B305.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '7302ERR

            If cm.Exist(1, "EGBC164", "GNERR", "ERRCD", "正誤 = '×'") Then

                B305MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B305
                End If

                B305.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '＊399_7403ERR

            If cm.Exist(1, "EGBC165", "GNERR", "ERRCD", "正誤 = '×'") Then

                B306MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B306
                End If

                B306.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '＊399_7404ERR

            If cm.Exist(1, "EGBC166", "GNERR", "ERRCD", "正誤 = '×'") Then

                B306MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B306
                End If

                B306.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '7601A10A20ERR

            If cm.Exist(1, "EGBC167", "GNERR", "ERRCD", "正誤 = '×'") Then

                ' Each of the four codes EGBC167 to EGBC170 flags a pair of fields. The pairs are
                ' B310/B318, B311/B319, B312/B320 and B313/B322, and only the first field of each
                ' pair can become FT.
                B310MK.Text = "ERR"

                B318MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B310
                End If

                B310.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

                B318.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '7603A10A20ERR

            If cm.Exist(1, "EGBC168", "GNERR", "ERRCD", "正誤 = '×'") Then

                B311MK.Text = "ERR"

                B319MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B311
                End If

                B311.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

                B319.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '7605A10A20ERR

            If cm.Exist(1, "EGBC169", "GNERR", "ERRCD", "正誤 = '×'") Then

                B312MK.Text = "ERR"

                B320MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B312
                End If

                B312.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

                B320.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '7606A10A20ERR

            If cm.Exist(1, "EGBC170", "GNERR", "ERRCD", "正誤 = '×'") Then

                B313MK.Text = "ERR"

                B322MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B313
                End If

                B313.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

                B322.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'WI・採用

            If cm.Exist(1, "EGBC151", "GNERR", "ERRCD", "正誤 = '×'") Then

                B247MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B247
                End If

                B247.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'CE採用

            If cm.Exist(1, "EGBC051", "GNERR", "ERRCD", "正誤 = '×'") Then

                B156MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B156
                End If

                B156.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ﾄﾗｽ・採用

            If cm.Exist(1, "EGBC148", "GNERR", "ERRCD", "正誤 = '×'") Then

                ' B140 receives "ERR" here. The EGBC162 test further down depends on this label
                ' already being set.
                B140MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B140
                End If

                B140.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ワイヤー・採用　高の多

            If cm.Exist(1, "EGBC019", "GNERR", "ERRCD", "正誤 = '×'") Then

                B21MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B21
                End If

                B21.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ワイヤー・採用が手動入力有

            If cm.Exist(1, "EGBC020", "GNERR", "ERRCD", "正誤 = '×'") Then

                B22MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B22
                End If

                B22.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            '作業内容・確認申請

            If cm.Exist(1, "EGBC027", "GNERR", "ERRCD", "正誤 = '×'") Then

                B83MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B83
                End If

                B83.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'WI・計上

            If cm.Exist(1, "EGBC146", "GNERR", "ERRCD", "正誤 = '×'") Then

                B123MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B123
                End If

                B123.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'CE計上

            If cm.Exist(1, "EGBC147", "GNERR", "ERRCD", "正誤 = '×'") Then

                B133MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B133
                End If

                B133.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ﾜｲｽﾔー単位重量（Kg/m）以外の入力が行われている 複数設定されてません

            If cm.Exist(1, "EGBC158", "GNERR", "ERRCD", "正誤 = '×'") Then

                ' A second code for B72, after EGBC136 earlier. The blocks for EGBC159, EGBC160
                ' and EGBC161 likewise repeat the fields of EGBC137, EGBC138 and EGBC139.
                B72MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B72
                End If

                B72.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ﾜｲｽﾔー本数（本）以外の入力が行われている　複数設定されてません

            If cm.Exist(1, "EGBC159", "GNERR", "ERRCD", "正誤 = '×'") Then

                B73MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B73
                End If

                B73.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ﾜｲｽﾔー本数（本）以外の入力が行われている　複数設定されてません

            If cm.Exist(1, "EGBC160", "GNERR", "ERRCD", "正誤 = '×'") Then

                B75MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B75
                End If

                B75.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ﾜｲｽﾔー本数（本）以外の入力が行われている　複数設定されてません

            If cm.Exist(1, "EGBC161", "GNERR", "ERRCD", "正誤 = '×'") Then

                B152MK.Text = "ERR"

                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B152
                End If

                B152.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'ﾄﾗｽ計上

            If cm.Exist(1, "EGBC162", "GNERR", "ERRCD", "正誤 = '△'") Then

                ' This is the only test that matches rows whose 正誤 is '△' rather than '×'. "CHK"
                ' is written only when the label is still empty, so an "ERR" from EGBC148 earlier
                ' is kept. Example: if both EGBC148 and EGBC162 match, B140MK shows "ERR" and
                ' intErr rises by 2.
                If B140MK.Text = "" Then B140MK.Text = "CHK"

                ' A '△' match still counts toward intErr and recolours B140 just like an error,
                ' even though the label may say "CHK".
                intErr = intErr + 1

                If FT Is Nothing Then
                    FT = B140
                End If

                B140.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

            End If

            'Ｂ.数量管理表パフォーマンス改善対応
            'サーバーエラー（ERP-15626）

            If cm.Exist(1, "EGBC035", "GNERR", "ERRCD", "正誤 = '×'") Then

                ' A single code marks four fields: B108, B109, B111 and B112. Unlike the other
                ' blocks, the count is increased after the colours are set rather than before,
                ' which does not change the result.
                B108MK.Text = "ERR"

                B109MK.Text = "ERR"

                B111MK.Text = "ERR"

                B112MK.Text = "ERR"
                ' If no earlier code matched, B108 becomes the first flagged field.
                If FT Is Nothing Then FT = B108
                B108.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B109.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B112.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

                intErr = intErr + 1

            End If

            エラー表示.Visible = True

            エラー数.Text = intErr

            ' pm is updated and stored under the session key "Param" before the print window is
            ' opened, so the value is already in the session when that page loads.
            pm.gikbn1 = 1
            Session("Param") = pm

            ' Opens GPRINT.aspx with P=ERR1 under the title エラー印刷. This happens even when intErr
            ' is 0.
            Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")

            エラー表示.Text = "エラー　" + intErr.ToString("#0") + " 件"

            ' Reached only if nothing above threw. From this point on, the caller sees the check
            ' as completed.
            Data_Check = True

        Catch ex As Exception
            ' Any exception from the check object, a lookup or a control update ends up here. The
            ' message is shown under the name "Data_Check", and the function returns the False set
            ' at the start.
            JMsgBox("Data_Check", ex.Message)
            ' Clears any colours already applied before the failure, so a partly finished run
            ' leaves no highlights. Labels already set to "ERR" are not cleared here.
            BkColorReset()

        Finally
            ' Closes the check object whether the Try succeeded or failed.
            C.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds and returns only the query text. It does not run the query. Every column is aliased
    ''' with its table prefix, for example tb1.G0B033 becomes tb1_G0B033. This keeps the names
    ''' distinct when both tables have a column with the same name.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        ' The empty string is the result only if building the text fails before the final
        ' assignment.
        Sql_Select_Set = ""

        Dim sql As String = ""

        ' The SELECT starts with the four key columns TUKI, NENDO, TCD and HCD from tb1, followed
        ' by the G0B, GYB, RITU and MSG columns of GETUB0.
        sql = "select "
        sql &= " tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.G0B033 as tb1_G0B033"
        sql &= ",tb1.GYB4_2 as tb1_GYB4_2"
        sql &= ",tb1.GYB5_2 as tb1_GYB5_2"
        sql &= ",tb1.GYB6_2 as tb1_GYB6_2"
        sql &= ",tb1.G0B035 as tb1_G0B035"
        sql &= ",tb1.G0B036 as tb1_G0B036"
        sql &= ",tb1.G0B037 as tb1_G0B037"
        sql &= ",tb1.G0B038 as tb1_G0B038"
        sql &= ",tb1.G0B039 as tb1_G0B039"
        sql &= ",tb1.G0B044 as tb1_G0B044"
        sql &= ",tb1.G0B071 as tb1_G0B071"
        sql &= ",tb1.G0B072 as tb1_G0B072"
        sql &= ",tb1.G0B073 as tb1_G0B073"
        sql &= ",tb1.G0B075 as tb1_G0B075"
        sql &= ",tb1.G0B152 as tb1_G0B152"
        sql &= ",tb1.G0B154 as tb1_G0B154"
        sql &= ",tb1.G0B077 as tb1_G0B077"
        sql &= ",tb1.G0B078 as tb1_G0B078"
        sql &= ",tb1.G0B079 as tb1_G0B079"
        sql &= ",tb1.G0B082 as tb1_G0B082"
        sql &= ",tb1.G0B156 as tb1_G0B156"
        sql &= ",tb1.G0B084 as tb1_G0B084"
        sql &= ",tb1.G0B174 as tb1_G0B174"
        sql &= ",tb1.G0B091 as tb1_G0B091"
        sql &= ",tb1.G0B092 as tb1_G0B092"
        sql &= ",tb1.G0B093 as tb1_G0B093"
        sql &= ",tb1.G0B094 as tb1_G0B094"
        sql &= ",tb1.G0B098 as tb1_G0B098"
        sql &= ",tb1.G0B099 as tb1_G0B099"
        sql &= ",tb1.G0B101 as tb1_G0B101"
        sql &= ",tb1.G0B097 as tb1_G0B097"
        sql &= ",tb1.G0B096 as tb1_G0B096"
        sql &= ",tb1.G0B102 as tb1_G0B102"
        sql &= ",tb1.G0B103 as tb1_G0B103"
        sql &= ",tb1.G0B104 as tb1_G0B104"
        sql &= ",tb1.G0B105 as tb1_G0B105"
        sql &= ",tb1.G0B107 as tb1_G0B107"
        sql &= ",tb1.G0B115 as tb1_G0B115"
        sql &= ",tb1.G0B116 as tb1_G0B116"
        sql &= ",tb1.G0B117 as tb1_G0B117"
        sql &= ",tb1.G0B114 as tb1_G0B114"
        sql &= ",tb1.G0B119 as tb1_G0B119"
        sql &= ",tb1.G0B120 as tb1_G0B120"
        sql &= ",tb1.G0B121 as tb1_G0B121"
        sql &= ",tb1.G0B122 as tb1_G0B122"
        sql &= ",tb1.G0B124 as tb1_G0B124"
        sql &= ",tb1.G0B125 as tb1_G0B125"
        sql &= ",tb1.G0B126 as tb1_G0B126"
        sql &= ",tb1.G0B127 as tb1_G0B127"
        sql &= ",tb1.G0B129 as tb1_G0B129"
        sql &= ",tb1.G0B130 as tb1_G0B130"
        sql &= ",tb1.G0B131 as tb1_G0B131"
        sql &= ",tb1.G0B132 as tb1_G0B132"
        sql &= ",tb1.G0B134 as tb1_G0B134"
        sql &= ",tb1.G0B135 as tb1_G0B135"
        sql &= ",tb1.G0B136 as tb1_G0B136"
        sql &= ",tb1.G0B137 as tb1_G0B137"
        sql &= ",tb1.G0B159 as tb1_G0B159"
        sql &= ",tb1.G0B160 as tb1_G0B160"
        sql &= ",tb1.G0B161 as tb1_G0B161"
        sql &= ",tb1.G0B162 as tb1_G0B162"
        sql &= ",tb1.G0B139 as tb1_G0B139"
        sql &= ",tb1.G0B140 as tb1_G0B140"
        sql &= ",tb1.G0B141 as tb1_G0B141"
        sql &= ",tb1.G0B142 as tb1_G0B142"
        sql &= ",tb1.GYB7_1 as tb1_GYB7_1"
        sql &= ",tb1.GYB7_2 as tb1_GYB7_2"
        sql &= ",tb1.GYB8_1 as tb1_GYB8_1"
        sql &= ",tb1.GYB8_2 as tb1_GYB8_2"
        sql &= ",tb1.GYB9_1 as tb1_GYB9_1"
        sql &= ",tb1.G0B175 as tb1_G0B175"
        sql &= ",tb1.G0B176 as tb1_G0B176"
        sql &= ",tb1.G0B177 as tb1_G0B177"
        sql &= ",tb1.G0B186 as tb1_G0B186"
        sql &= ",tb1.G0B188 as tb1_G0B188"
        sql &= ",tb1.G0B208 as tb1_G0B208"
        sql &= ",tb1.G0B209 as tb1_G0B209"
        sql &= ",tb1.G0B201 as tb1_G0B201"
        sql &= ",tb1.G0B185 as tb1_G0B185"
        sql &= ",tb1.G0B210 as tb1_G0B210"
        sql &= ",tb1.G0B211 as tb1_G0B211"
        sql &= ",tb1.G0B030 as tb1_G0B030"
        sql &= ",tb1.G0B207 as tb1_G0B207"
        sql &= ",tb1.G0B090 as tb1_G0B090"
        sql &= ",tb1.G0B021 as tb1_G0B021"
        sql &= ",tb1.G0B187 as tb1_G0B187"
        sql &= ",tb1.G0B074 as tb1_G0B074"
        sql &= ",tb1.G0B022 as tb1_G0B022"
        sql &= ",tb1.G0B189 as tb1_G0B189"
        sql &= ",tb1.G0B023 as tb1_G0B023"
        sql &= ",tb1.G0B190 as tb1_G0B190"
        sql &= ",tb1.G0B080 as tb1_G0B080"
        sql &= ",tb1.G0B081 as tb1_G0B081"
        sql &= ",tb1.G0B083 as tb1_G0B083"
        sql &= ",tb1.G0B085 as tb1_G0B085"
        sql &= ",tb1.G0B040 as tb1_G0B040"
        sql &= ",tb1.G0B095 as tb1_G0B095"
        sql &= ",tb1.G0B041 as tb1_G0B041"
        sql &= ",tb1.G0B042 as tb1_G0B042"
        sql &= ",tb1.G0B043 as tb1_G0B043"
        sql &= ",tb1.G0B100 as tb1_G0B100"
        sql &= ",tb1.G0B106 as tb1_G0B106"
        sql &= ",tb1.G0B108 as tb1_G0B108"
        sql &= ",tb1.G0B109 as tb1_G0B109"
        sql &= ",tb1.G0B110 as tb1_G0B110"
        sql &= ",tb1.G0B111 as tb1_G0B111"
        sql &= ",tb1.G0B112 as tb1_G0B112"
        sql &= ",tb1.G0B113 as tb1_G0B113"
        sql &= ",tb1.G0B118 as tb1_G0B118"
        sql &= ",tb1.G0B123 as tb1_G0B123"
        sql &= ",tb1.G0B128 as tb1_G0B128"
        sql &= ",tb1.G0B133 as tb1_G0B133"
        sql &= ",tb1.G0B138 as tb1_G0B138"
        sql &= ",tb1.G0B163 as tb1_G0B163"
        sql &= ",tb1.G0B143 as tb1_G0B143"
        sql &= ",tb1.RITU01 as tb1_RITU01"
        sql &= ",tb1.RITU02 as tb1_RITU02"
        sql &= ",tb1.RITU03 as tb1_RITU03"
        sql &= ",tb1.MSG101 as tb1_MSG101"
        sql &= ",tb1.MSG102 as tb1_MSG102"
        sql &= ",tb1.MSG103 as tb1_MSG103"
        ' The columns from here on come from tb2, the GETUB02 row with the same key.
        sql &= ",tb2.G0B220 as tb2_G0B220"
        sql &= ",tb2.G0B231 as tb2_G0B231"
        sql &= ",tb2.G0B221 as tb2_G0B221"
        sql &= ",tb2.G0B233 as tb2_G0B233"
        sql &= ",tb2.G0B246 as tb2_G0B246"
        sql &= ",tb2.G0B247 as tb2_G0B247"
        sql &= ",tb2.G0B259 as tb2_G0B259"
        sql &= ",tb2.G0B255 as tb2_G0B255"
        sql &= ",tb2.G0B278 as tb2_G0B278"
        sql &= ",tb2.G0B279 as tb2_G0B279"
        sql &= ",tb2.G0B280 as tb2_G0B280"
        sql &= ",tb2.G0B281 as tb2_G0B281"
        sql &= ",tb2.G0B325 as tb2_G0B325"
        sql &= ",tb2.G0B296 as tb2_G0B296"
        sql &= ",tb2.G0B293 as tb2_G0B293"
        sql &= ",tb2.G0B295 as tb2_G0B295"
        sql &= ",tb2.G0B473 as tb2_G0B473"
        sql &= ",tb2.G0B474 as tb2_G0B474"
        sql &= ",tb2.G0B475 as tb2_G0B475"
        sql &= ",tb2.G0B476 as tb2_G0B476"
        sql &= ",tb2.G0B477 as tb2_G0B477"
        sql &= ",tb2.G0B298 as tb2_G0B298"
        sql &= ",tb2.G0B294 as tb2_G0B294"
        sql &= ",tb2.G0B302 as tb2_G0B302"
        sql &= ",tb2.G0B301 as tb2_G0B301"
        sql &= ",tb2.G0B305 as tb2_G0B305"
        sql &= ",tb2.G0B306 as tb2_G0B306"
        sql &= ",tb2.G0B307 as tb2_G0B307"
        sql &= ",tb2.G0B308 as tb2_G0B308"
        sql &= ",tb2.G0B313 as tb2_G0B313"
        sql &= ",tb2.G0B315 as tb2_G0B315"
        sql &= ",tb2.G0B310 as tb2_G0B310"
        sql &= ",tb2.G0B311 as tb2_G0B311"
        sql &= ",tb2.G0B317 as tb2_G0B317"
        sql &= ",tb2.G0B318 as tb2_G0B318"
        sql &= ",tb2.G0B319 as tb2_G0B319"
        sql &= ",tb2.G0B322 as tb2_G0B322"
        sql &= ",tb2.G0B254 as tb2_G0B254"
        sql &= ",tb2.G0B232 as tb2_G0B232"
        sql &= ",tb2.G0B234 as tb2_G0B234"
        sql &= ",tb2.G0B235 as tb2_G0B235"
        sql &= ",tb2.G0B297 as tb2_G0B297"
        sql &= ",tb2.G0B299 as tb2_G0B299"
        sql &= ",tb2.G0B309 as tb2_G0B309"
        sql &= ",tb2.G0B300 as tb2_G0B300"
        sql &= ",tb2.G0B303 as tb2_G0B303"
        sql &= ",tb2.G0B304 as tb2_G0B304"
        sql &= ",tb2.G0B312 as tb2_G0B312"
        sql &= ",tb2.G0B320 as tb2_G0B320"
        sql &= ",tb2.G0B314 as tb2_G0B314"
        sql &= ",tb2.G0B321 as tb2_G0B321"
        sql &= ",tb2.G0B323 as tb2_G0B323"
        sql &= ",tb2.G0B316 as tb2_G0B316"
        sql &= ",tb2.G0B226 as tb2_G0B226"
        sql &= ",tb2.G0B244 as tb2_G0B244"
        sql &= ",tb2.G0B229 as tb2_G0B229"
        sql &= ",tb2.G0B256 as tb2_G0B256"
        sql &= ",tb2.G0B260 as tb2_G0B260"
        sql &= ",tb2.G0B257 as tb2_G0B257"
        sql &= ",tb2.G0B282 as tb2_G0B282"
        ' Both tables have an UPDCHK column. The tb1_ and tb2_ aliases let a reader of the results
        ' tell them apart.
        sql &= ",tb1.UPDCHK as tb1_UPDCHK"
        sql &= ",tb2.UPDCHK as tb2_UPDCHK"
        sql &= " from GETUB0 as tb1"
        ' An inner join on all four key columns. A GETUB0 row with no GETUB02 row for the same
        ' TCD, HCD, NENDO and TUKI returns nothing.
        sql &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        ' TCD and HCD are inserted without quotes, while NENDO and TUKI are wrapped in single
        ' quotes, so the first two are compared as numbers and the last two as text. Example: with
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 5, the clause begins "where tb1.TCD = 13 and tb1.HCD
        ' = 5 and tb1.NENDO = '…'". The values are placed directly into the text.
        sql &= "  where tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.NENDO = '" & gﾈﾝﾄﾞ & "'  and  tb1.TUKI = '" & gﾈﾝｹﾞﾂ & "'"

        ' The statement is ended with a semicolon before it is returned.
        sql &= ";"

        ' The caller receives the full statement, with the filter values already filled in.
        Sql_Select_Set = sql

    End Function

End Class
