' Checks the page's entered data and builds the query that loads it. Data_Check hands the page's
' key fields to a ClsCheck instance and runs its check routines in a fixed order. It then queries
' the instance for each error code and marks the matching on-screen marker labels with ERR (for
' '×' results) or CHK (for '△' results), moving focus to the first control flagged in source
' order. Finally it stores the parameter object in session and opens the error print page.
' Sql_Select_Set returns one select statement that joins JISY07031 and JISY07032 on the page's key
' values, with every column aliased by its table prefix.
Imports System.Data.SqlClient

Partial Public Class J06032画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True once every check, the focus step and the print-window call finish without an
    ''' exception; it does not report whether any marker was set. A run that flags errors still
    ''' returns True, and the markers on the page are the only sign of them.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Stays False unless the Try block reaches its last line, so any exception in the checks,
        ' the session write or Window_Open makes the function return False.
        Dim RtnFlag = False

        ' Open is called before the Try, so an exception thrown by Open itself escapes this
        ' function without reaching the Finally and Close.
        Dim cCHECK As New ClsCheck
        cCHECK.Open()

        ' The five key values are copied onto the check instance before any of its check routines
        ' run, so every later call on cCHECK sees the current page keys.
        cCHECK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cCHECK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cCHECK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cCHECK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cCHECK.gdiv = gdiv

        ' Holds the first control to focus. Each block assigns it only while it is still Nothing,
        ' so the earliest failing block in source order wins. For example, if EJ63238 and EJ63249
        ' both hit, J0015 gets focus and J0020 does not.
        Dim setFocus As System.Web.UI.WebControls.TextBox = Nothing

        Try

            '===================
            ' '   エラー解除   '
            '===================
            J0011MK.Text = ""
            ' Every marker that a later block can set is blanked here first, so an ERR or CHK from
            ' a previous run never survives into this one. A marker added to a new check must also
            ' be added to this list, or its old value would stay visible.
            J0015MK.Text = ""
            J0019MK.Text = ""
            J0020MK.Text = ""
            J0024MK.Text = ""
            J2021MK.Text = ""
            J2031MK.Text = ""
            J2042MK.Text = ""
            J2047MK.Text = ""
            J2048MK.Text = ""
            J2052MK.Text = ""
            J2057MK.Text = ""
            J2058MK.Text = ""
            J2062MK.Text = ""
            J2067MK.Text = ""
            J2068MK.Text = ""
            J2072MK.Text = ""
            J2077MK.Text = ""
            J2078MK.Text = ""
            J2082MK.Text = ""
            J2087MK.Text = ""
            J2088MK.Text = ""
            J2092MK.Text = ""
            J2097MK.Text = ""
            J2098MK.Text = ""
            J2102MK.Text = ""
            J2107MK.Text = ""
            J2108MK.Text = ""
            J2202MK.Text = ""
            J2207MK.Text = ""
            J2208MK.Text = ""
            J2211MK.Text = ""
            J2212MK.Text = ""
            J2217MK.Text = ""
            J2218MK.Text = ""
            J3021MK.Text = ""
            J3031MK.Text = ""
            J3042MK.Text = ""
            J3047MK.Text = ""
            J3048MK.Text = ""
            J3052MK.Text = ""
            J3057MK.Text = ""
            J3058MK.Text = ""
            J3062MK.Text = ""
            J3067MK.Text = ""
            J3068MK.Text = ""
            J3072MK.Text = ""
            J3077MK.Text = ""
            J3078MK.Text = ""
            J3082MK.Text = ""
            J3087MK.Text = ""
            J3088MK.Text = ""
            J3092MK.Text = ""
            J3097MK.Text = ""
            J3098MK.Text = ""
            J3102MK.Text = ""
            J3107MK.Text = ""
            J3108MK.Text = ""
            J3202MK.Text = ""
            J3207MK.Text = ""
            J3208MK.Text = ""
            J3211MK.Text = ""
            J3212MK.Text = ""
            J3217MK.Text = ""
            J3218MK.Text = ""
            J5212MK.Text = ""
            J5217MK.Text = ""
            J5219MK.Text = ""
            J5191MK.Text = ""

            '----------------
            setFocus = Nothing

            ' These four calls always run in this order before the first Exist query, so every
            ' marker below reflects the state they leave behind. Reordering them, or moving an
            ' Exist query above them, would change what the queries find.
            cCHECK.HJERR削()
            cCHECK.HJERRW削()

            cCHECK.J06032CHK(0)

            '共通ﾁｪｯｸ処理
            cCHECK.HJERR作(34)

            '■必須チェック-------------------------------------------------------------------------

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' 下水道終末処理場設置事業費補助　共通 
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            '①所属部署　事業種別内訳　下水道終末処理場設置事業費補助　並びに下水道終末処理場設置事業費(広域)　補助基本額の場合   
            If cCHECK.Exist(1, "EJ63237", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' One error code sets two markers, so the same problem is shown beside J0011 and
                ' again beside the J5212 area; only J0011 can receive focus.
                J0011MK.Text = "ERR"
                J5212MK.Text = "ERR"
                If setFocus Is Nothing Then
                    setFocus = J0011
                End If
            End If

            '事業名は必須
            If cCHECK.Exist(1, "EJ63238", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' As with the block above, this code marks two places, J0015MK and J5217MK, and
                ' focuses J0015 only if no earlier block claimed focus.
                J0015MK.Text = "ERR"
                J5217MK.Text = "ERR"
                If setFocus Is Nothing Then
                    setFocus = J0015
                End If
            End If

            '計画期間は必須
            If cCHECK.Exist(1, "EJ63258", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' The J0024 and J5219 markers are set together from the single code EJ63258.
                J0024MK.Text = "ERR"
                J5219MK.Text = "ERR"
                If setFocus Is Nothing Then
                    setFocus = J0024
                End If
            End If

            '当該事業要件は中止でない場合で、着手年度、完了予定（実績）年度は必須
            If cCHECK.Exist(1, "EJ63248", "HJERR", "ERRCD", "正誤 = '×' ") = True Or _
               cCHECK.Exist(1, "EJ63250", "HJERR", "ERRCD", "正誤 = '×' ") = True Or _
               cCHECK.Exist(1, "EJ63251", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' The condition joins its three tests with Or, which does not short-circuit, so
                ' all three Exist calls run every time. Any one of them being true marks J0019MK.
                J0019MK.Text = "ERR"
                If setFocus Is Nothing Then
                    setFocus = J0019
                End If
            End If

            '変更理由(計画期間)は計画期間が変更になっている場合必須
            If cCHECK.Exist(1, "EJ63249", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' This is the last '×' block that can move focus; the blocks after it use '△' and
                ' mark CHK instead of ERR.
                J0020MK.Text = "ERR"
                If setFocus Is Nothing Then
                    setFocus = J0020
                End If
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' 下水道終末処理場設置事業費補助　A1.下水道終末処理場 
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' 2.処理施設区分 '

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63210", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' A '△' result marks CHK rather than ERR, and each row marks three markers. The
                ' seven codes EJ63210–EJ63214, EJ63252 and EJ63253 map in order to the rows
                ' J204201–J204207, so the codes are not contiguous even though the rows are.
                J2042MK.Text = "CHK"
                J2047MK.Text = "CHK"
                J2048MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J204201
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63211", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2052MK.Text = "CHK"
                J2057MK.Text = "CHK"
                J2058MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J204202
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63212", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2062MK.Text = "CHK"
                J2067MK.Text = "CHK"
                J2068MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J204203
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63213", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2072MK.Text = "CHK"
                J2077MK.Text = "CHK"
                J2078MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J204204
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63214", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2082MK.Text = "CHK"
                J2087MK.Text = "CHK"
                J2088MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J204205
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63252", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2092MK.Text = "CHK"
                J2097MK.Text = "CHK"
                J2098MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J204206
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63253", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2102MK.Text = "CHK"
                J2107MK.Text = "CHK"
                J2108MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J204207
                End If
            End If

            'エラーズチェック
            '変更理由は変更理由を選択した場合必須
            If cCHECK.Exist(1, "EJ63242", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' Reason checks mark two markers each and focus the reason field itself (J2212,
                ' J2217, J2218) rather than the first marker's control.
                J2202MK.Text = "CHK"
                J2212MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J2212
                End If
            End If

            '中止理由は中止理由を選択した場合必須
            If cCHECK.Exist(1, "EJ63243", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2207MK.Text = "CHK"
                J2217MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J2217
                End If
            End If

            '繰越理由は繰越理由を選択した場合必須
            If cCHECK.Exist(1, "EJ63260", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2208MK.Text = "CHK"
                J2218MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J2218
                End If
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' 下水道終末処理場設置事業費補助　A2.管路施設 
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' 2.整備の種類 '

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63215", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The A2 rows follow the same pattern as A1: EJ63215–EJ63219, EJ63254 and EJ63255
                ' map in order to J304201–J304207, each marking three CHK markers.
                J3042MK.Text = "CHK"
                J3047MK.Text = "CHK"
                J3048MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J304201
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63216", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3052MK.Text = "CHK"
                J3057MK.Text = "CHK"
                J3058MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J304202
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63217", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3062MK.Text = "CHK"
                J3067MK.Text = "CHK"
                J3068MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J304203
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63218", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3072MK.Text = "CHK"
                J3077MK.Text = "CHK"
                J3078MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J304204
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63219", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3082MK.Text = "CHK"
                J3087MK.Text = "CHK"
                J3088MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J304205
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63254", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3092MK.Text = "CHK"
                J3097MK.Text = "CHK"
                J3098MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J304206
                End If
            End If

            '増設・拡張を選択し必要容量を記入した場合は必須
            If cCHECK.Exist(1, "EJ63255", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3102MK.Text = "CHK"
                J3107MK.Text = "CHK"
                J3108MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J304207
                End If
            End If

            'エラーズチェック
            '変更理由は変更理由を選択した場合必須
            If cCHECK.Exist(1, "EJ63244", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' These mirror the A1 reason checks with codes EJ63244, EJ63245 and EJ63261,
                ' focusing J3212, J3217 and J3218 respectively.
                J3202MK.Text = "CHK"
                J3212MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J3212
                End If
            End If

            '中止理由は中止理由を選択した場合必須
            If cCHECK.Exist(1, "EJ63245", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3207MK.Text = "CHK"
                J3217MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J3217
                End If
            End If

            '繰越理由は繰越理由を選択した場合必須
            If cCHECK.Exist(1, "EJ63261", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3208MK.Text = "CHK"
                J3218MK.Text = "CHK"
                If setFocus Is Nothing Then
                    setFocus = J3218
                End If
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' 下水道終末処理場設置事業費補助　A3.発生汚泥処理施設 
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' 2.処理施設区分 '

            '★基本額は必須入力
            If cCHECK.Exist(1, "EJ63228", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' From here to the end of the checks, each block only marks ERR and never touches
                ' setFocus. If only these codes hit, no control is focused.
                J2021MK.Text = "ERR"
            End If

            '★総事業費は必須入力
            If cCHECK.Exist(1, "EJ63229", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2031MK.Text = "ERR"
            End If

            '★エラーズチェック
            If cCHECK.Exist(1, "EJ63230", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2211MK.Text = "ERR"
            End If

            '★基本額は必須入力
            If cCHECK.Exist(1, "EJ63231", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3021MK.Text = "ERR"
            End If

            '★総事業費は必須入力
            If cCHECK.Exist(1, "EJ63232", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3031MK.Text = "ERR"
            End If

            '★エラーズチェック
            If cCHECK.Exist(1, "EJ63233", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3211MK.Text = "ERR"
            End If

            '★0,000千円以下は切り捨てる
            If cCHECK.Exist(1, "EJ63239", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' J5191MK is the last marker set, and like the other blocks in this group it does
                ' not affect focus.
                J5191MK.Text = "ERR"
            End If

            ' Focus is moved only when at least one focusing block hit; otherwise the page's focus
            ' is left as it was.
            If Not setFocus Is Nothing Then
                setFocus.Focus()
            End If

            ' The parameter object is written to session before the window is opened, so the
            ' updated gikbn1 value is already stored when JPRINT.aspx is requested.
            pm.gikbn1 = 2
            Session.Item("Param") = pm
            ' The print page is opened on every successful run, whether or not any marker was set.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reached only after the print call returns without throwing.
            RtnFlag = True
        Catch ex As Exception
            ' Reports the exception text under the method name and leaves RtnFlag False. The
            ' marker labels keep whatever values were set before the failure, which can be a
            ' partly updated set.
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both the normal and the exception path, so the instance opened before the
            ' Try is closed exactly once whenever the Try was entered.
            cCHECK.Close()
        End Try

        ' Returns True on a completed run and False after a caught exception.
        Return RtnFlag

    End Function

    ''' <summary>
    ''' Builds and returns the text of one select statement; nothing in this function opens a
    ''' connection or runs the query. Columns from JISY07031 come back under a tb1_ prefix and
    ''' columns from JISY07032 under a tb2_ prefix.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        ' The string is built by appending one column per line, so the column order in the result
        ' follows the order of these lines.
        Dim SQLSTR As String = ""

        'ＳＱＬ文作成
        SQLSTR = ""
        ' Each column after the first is appended with a leading comma, so adding a new column
        ' means adding another line of the same form anywhere before the from clause.
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO as tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD as tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.HCD as tb1_HCD"
        SQLSTR = SQLSTR & ",tb1.J0011 as tb1_J0011"
        SQLSTR = SQLSTR & ",tb1.J0012 as tb1_J0012"
        SQLSTR = SQLSTR & ",tb1.J0015 as tb1_J0015"
        SQLSTR = SQLSTR & ",tb1.J1212 as tb1_J1212"
        SQLSTR = SQLSTR & ",tb1.J1217 as tb1_J1217"
        SQLSTR = SQLSTR & ",tb1.J2212 as tb1_J2212"
        SQLSTR = SQLSTR & ",tb1.J2217 as tb1_J2217"
        SQLSTR = SQLSTR & ",tb1.J0019 as tb1_J0019"
        SQLSTR = SQLSTR & ",tb1.J0020 as tb1_J0020"
        SQLSTR = SQLSTR & ",tb1.J0021 as tb1_J0021"
        SQLSTR = SQLSTR & ",tb1.J0024 as tb1_J0024"
        SQLSTR = SQLSTR & ",tb1.J1218 as tb1_J1218"
        SQLSTR = SQLSTR & ",tb1.J2218 as tb1_J2218"
        SQLSTR = SQLSTR & ",tb1.J204101 as tb1_J204101"
        SQLSTR = SQLSTR & ",tb1.J204102 as tb1_J204102"
        SQLSTR = SQLSTR & ",tb1.J204103 as tb1_J204103"
        SQLSTR = SQLSTR & ",tb1.J204104 as tb1_J204104"
        SQLSTR = SQLSTR & ",tb1.J204105 as tb1_J204105"
        SQLSTR = SQLSTR & ",tb1.J204106 as tb1_J204106"
        SQLSTR = SQLSTR & ",tb1.J204107 as tb1_J204107"
        SQLSTR = SQLSTR & ",tb1.J204001 as tb1_J204001"
        SQLSTR = SQLSTR & ",tb1.J204002 as tb1_J204002"
        SQLSTR = SQLSTR & ",tb1.J204003 as tb1_J204003"
        SQLSTR = SQLSTR & ",tb1.J204004 as tb1_J204004"
        SQLSTR = SQLSTR & ",tb1.J204005 as tb1_J204005"
        SQLSTR = SQLSTR & ",tb1.J204006 as tb1_J204006"
        SQLSTR = SQLSTR & ",tb1.J204007 as tb1_J204007"
        SQLSTR = SQLSTR & ",tb1.J204201 as tb1_J204201"
        SQLSTR = SQLSTR & ",tb1.J204202 as tb1_J204202"
        SQLSTR = SQLSTR & ",tb1.J204203 as tb1_J204203"
        SQLSTR = SQLSTR & ",tb1.J204204 as tb1_J204204"
        SQLSTR = SQLSTR & ",tb1.J204205 as tb1_J204205"
        SQLSTR = SQLSTR & ",tb1.J204206 as tb1_J204206"
        SQLSTR = SQLSTR & ",tb1.J204207 as tb1_J204207"
        SQLSTR = SQLSTR & ",tb1.J204701 as tb1_J204701"
        SQLSTR = SQLSTR & ",tb1.J204702 as tb1_J204702"
        SQLSTR = SQLSTR & ",tb1.J204703 as tb1_J204703"
        SQLSTR = SQLSTR & ",tb1.J204704 as tb1_J204704"
        SQLSTR = SQLSTR & ",tb1.J204705 as tb1_J204705"
        SQLSTR = SQLSTR & ",tb1.J204706 as tb1_J204706"
        SQLSTR = SQLSTR & ",tb1.J204707 as tb1_J204707"
        SQLSTR = SQLSTR & ",tb1.J204801 as tb1_J204801"
        SQLSTR = SQLSTR & ",tb1.J204802 as tb1_J204802"
        SQLSTR = SQLSTR & ",tb1.J204803 as tb1_J204803"
        SQLSTR = SQLSTR & ",tb1.J204804 as tb1_J204804"
        SQLSTR = SQLSTR & ",tb1.J204805 as tb1_J204805"
        SQLSTR = SQLSTR & ",tb1.J204806 as tb1_J204806"
        SQLSTR = SQLSTR & ",tb1.J204807 as tb1_J204807"
        SQLSTR = SQLSTR & ",tb1.J204401 as tb1_J204401"
        SQLSTR = SQLSTR & ",tb1.J204402 as tb1_J204402"
        SQLSTR = SQLSTR & ",tb1.J204403 as tb1_J204403"
        SQLSTR = SQLSTR & ",tb1.J204404 as tb1_J204404"
        SQLSTR = SQLSTR & ",tb1.J204405 as tb1_J204405"
        SQLSTR = SQLSTR & ",tb1.J204406 as tb1_J204406"
        SQLSTR = SQLSTR & ",tb1.J204407 as tb1_J204407"
        SQLSTR = SQLSTR & ",tb1.J204501 as tb1_J204501"
        SQLSTR = SQLSTR & ",tb1.J204502 as tb1_J204502"
        SQLSTR = SQLSTR & ",tb1.J204503 as tb1_J204503"
        SQLSTR = SQLSTR & ",tb1.J204504 as tb1_J204504"
        SQLSTR = SQLSTR & ",tb1.J204505 as tb1_J204505"
        SQLSTR = SQLSTR & ",tb1.J204506 as tb1_J204506"
        SQLSTR = SQLSTR & ",tb1.J204507 as tb1_J204507"
        SQLSTR = SQLSTR & ",tb1.J2021 as tb1_J2021"
        SQLSTR = SQLSTR & ",tb1.J2031 as tb1_J2031"
        SQLSTR = SQLSTR & ",tb1.J2201 as tb1_J2201"
        SQLSTR = SQLSTR & ",tb1.J2202 as tb1_J2202"
        SQLSTR = SQLSTR & ",tb1.J2207 as tb1_J2207"
        SQLSTR = SQLSTR & ",tb1.J2208 as tb1_J2208"
        SQLSTR = SQLSTR & ",tb1.J2205 as tb1_J2205"
        SQLSTR = SQLSTR & ",tb1.J2215 as tb1_J2215"
        SQLSTR = SQLSTR & ",tb1.J2211 as tb1_J2211"
        ' From here the columns come from tb2; a column name used in both tables would still be
        ' told apart by its tb1_ or tb2_ alias.
        SQLSTR = SQLSTR & ",tb2.J304001 as tb2_J304001"
        SQLSTR = SQLSTR & ",tb2.J304002 as tb2_J304002"
        SQLSTR = SQLSTR & ",tb2.J304003 as tb2_J304003"
        SQLSTR = SQLSTR & ",tb2.J304004 as tb2_J304004"
        SQLSTR = SQLSTR & ",tb2.J304005 as tb2_J304005"
        SQLSTR = SQLSTR & ",tb2.J304006 as tb2_J304006"
        SQLSTR = SQLSTR & ",tb2.J304007 as tb2_J304007"
        SQLSTR = SQLSTR & ",tb2.J304101 as tb2_J304101"
        SQLSTR = SQLSTR & ",tb2.J304102 as tb2_J304102"
        SQLSTR = SQLSTR & ",tb2.J304103 as tb2_J304103"
        SQLSTR = SQLSTR & ",tb2.J304104 as tb2_J304104"
        SQLSTR = SQLSTR & ",tb2.J304105 as tb2_J304105"
        SQLSTR = SQLSTR & ",tb2.J304106 as tb2_J304106"
        SQLSTR = SQLSTR & ",tb2.J304107 as tb2_J304107"
        SQLSTR = SQLSTR & ",tb2.J304201 as tb2_J304201"
        SQLSTR = SQLSTR & ",tb2.J304202 as tb2_J304202"
        SQLSTR = SQLSTR & ",tb2.J304203 as tb2_J304203"
        SQLSTR = SQLSTR & ",tb2.J304204 as tb2_J304204"
        SQLSTR = SQLSTR & ",tb2.J304205 as tb2_J304205"
        SQLSTR = SQLSTR & ",tb2.J304206 as tb2_J304206"
        SQLSTR = SQLSTR & ",tb2.J304207 as tb2_J304207"
        SQLSTR = SQLSTR & ",tb2.J304701 as tb2_J304701"
        SQLSTR = SQLSTR & ",tb2.J304702 as tb2_J304702"
        SQLSTR = SQLSTR & ",tb2.J304703 as tb2_J304703"
        SQLSTR = SQLSTR & ",tb2.J304704 as tb2_J304704"
        SQLSTR = SQLSTR & ",tb2.J304705 as tb2_J304705"
        SQLSTR = SQLSTR & ",tb2.J304706 as tb2_J304706"
        SQLSTR = SQLSTR & ",tb2.J304707 as tb2_J304707"
        SQLSTR = SQLSTR & ",tb2.J304401 as tb2_J304401"
        SQLSTR = SQLSTR & ",tb2.J304402 as tb2_J304402"
        SQLSTR = SQLSTR & ",tb2.J304403 as tb2_J304403"
        SQLSTR = SQLSTR & ",tb2.J304404 as tb2_J304404"
        SQLSTR = SQLSTR & ",tb2.J304405 as tb2_J304405"
        SQLSTR = SQLSTR & ",tb2.J304406 as tb2_J304406"
        SQLSTR = SQLSTR & ",tb2.J304407 as tb2_J304407"
        SQLSTR = SQLSTR & ",tb2.J304501 as tb2_J304501"
        SQLSTR = SQLSTR & ",tb2.J304502 as tb2_J304502"
        SQLSTR = SQLSTR & ",tb2.J304503 as tb2_J304503"
        SQLSTR = SQLSTR & ",tb2.J304504 as tb2_J304504"
        SQLSTR = SQLSTR & ",tb2.J304505 as tb2_J304505"
        SQLSTR = SQLSTR & ",tb2.J304506 as tb2_J304506"
        SQLSTR = SQLSTR & ",tb2.J304507 as tb2_J304507"
        SQLSTR = SQLSTR & ",tb2.J3212 as tb2_J3212"
        SQLSTR = SQLSTR & ",tb2.J3217 as tb2_J3217"
        SQLSTR = SQLSTR & ",tb2.J4212 as tb2_J4212"
        SQLSTR = SQLSTR & ",tb2.J4217 as tb2_J4217"
        SQLSTR = SQLSTR & ",tb2.J304801 as tb2_J304801"
        SQLSTR = SQLSTR & ",tb2.J304802 as tb2_J304802"
        SQLSTR = SQLSTR & ",tb2.J304803 as tb2_J304803"
        SQLSTR = SQLSTR & ",tb2.J304804 as tb2_J304804"
        SQLSTR = SQLSTR & ",tb2.J304805 as tb2_J304805"
        SQLSTR = SQLSTR & ",tb2.J304806 as tb2_J304806"
        SQLSTR = SQLSTR & ",tb2.J304807 as tb2_J304807"
        SQLSTR = SQLSTR & ",tb2.J3218 as tb2_J3218"
        SQLSTR = SQLSTR & ",tb2.J4218 as tb2_J4218"
        SQLSTR = SQLSTR & ",tb2.J3021 as tb2_J3021"
        SQLSTR = SQLSTR & ",tb2.J3031 as tb2_J3031"
        SQLSTR = SQLSTR & ",tb2.J3201 as tb2_J3201"
        SQLSTR = SQLSTR & ",tb2.J3202 as tb2_J3202"
        SQLSTR = SQLSTR & ",tb2.J3207 as tb2_J3207"
        SQLSTR = SQLSTR & ",tb2.J3208 as tb2_J3208"
        SQLSTR = SQLSTR & ",tb2.J3205 as tb2_J3205"
        SQLSTR = SQLSTR & ",tb2.J3211 as tb2_J3211"
        SQLSTR = SQLSTR & ",tb2.J3215 as tb2_J3215"
        SQLSTR = SQLSTR & ",tb2.J5211 as tb2_J5211"
        SQLSTR = SQLSTR & ",tb2.J5212 as tb2_J5212"
        SQLSTR = SQLSTR & ",tb2.J5217 as tb2_J5217"
        SQLSTR = SQLSTR & ",tb2.J5219 as tb2_J5219"
        SQLSTR = SQLSTR & ",tb2.J5215 as tb2_J5215"
        SQLSTR = SQLSTR & ",tb2.J5213 as tb2_J5213"
        SQLSTR = SQLSTR & ",tb2.J5218 as tb2_J5218"
        SQLSTR = SQLSTR & ",tb2.J5220 as tb2_J5220"
        SQLSTR = SQLSTR & ",tb2.J2191 as tb2_J2191"
        SQLSTR = SQLSTR & ",tb2.J3191 as tb2_J3191"
        SQLSTR = SQLSTR & ",tb2.J5191 as tb2_J5191"
        ' UPDCHK is selected from both tables under separate aliases, so each table's own value is
        ' kept apart in the result row.
        SQLSTR = SQLSTR & ",tb1.UPDCHK as tb1_UPDCHK"
        SQLSTR = SQLSTR & ",tb2.UPDCHK as tb2_UPDCHK"
        SQLSTR = SQLSTR & " from JISY07031 as tb1"
        ' The inner join matches on all four of NENDO, TCD, HCD and DIV, so a key present in only
        ' one of the two tables returns no row.
        SQLSTR = SQLSTR & " inner join JISY07032 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' NENDO is compared as a quoted string, while TCD and HCD are inserted unquoted through
        ' ToString and compared as numbers. HCD must also fall in 300–887 inclusive. For example,
        ' TCD 13 and HCD 305 yields "tb1.TCD = 13 and tb1.HCD = 305" and passes the range test,
        ' while HCD 299 returns no rows. DIV is filtered on tb1 only, but the join forces tb2.DIV
        ' to the same value.
        SQLSTR = SQLSTR & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.HCD between 300 and 887   and   tb1.DIV = 01"
        ' The statement is terminated with a semicolon before being returned.
        SQLSTR = SQLSTR & ";"

        ' The returned string is complete and holds no parameters; every key value is already
        ' embedded in its text.
        Return SQLSTR

    End Function

End Class
