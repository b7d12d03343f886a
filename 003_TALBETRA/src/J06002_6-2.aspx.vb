' Builds the data-check step and the record query for this page, both keyed on the page fields
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ. Data_Check passes those fields to a ClsCheck object and
' clears every marker label. It runs the check sequence, then asks ClsCheck about each error code
' in turn and writes "ERR" or "CHK" into the marker labels tied to that code. It moves focus to
' the first flagged input, stores pm in session and opens the error-print window. Sql_Select_Set
' returns one SELECT string joining JISY07001 and JISY07002 for the same key values.
Partial Public Class J06002画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' データチェック処理
    ''' </summary>
    Private Function Data_Check() As Boolean

        ' Starts as False and becomes True only through the Return at the end of the Try block, so
        ' the result tells whether the check ran without an exception, not whether any error was
        ' found; a run that flags markers still returns True.
        Data_Check = False

        ' The object is opened here and closed in the Finally block, so it is released on the
        ' normal return and on the exception path alike.
        Dim cCHK As New ClsCheck
        cCHK.Open()
        ' Passes the page's key fields to the checker; gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ are
        ' the same values Sql_Select_Set places in its WHERE clause as TCD, HCD and NENDO.
        cCHK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cCHK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cCHK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cCHK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cCHK.gdiv = gdiv

        ' Holds the input that will get focus, and stays Nothing until the first check that
        ' assigns it; every assignment below is guarded by "Is Nothing", so the earliest matching
        ' check in source order wins.
        Dim PFOC As System.Web.UI.WebControls.TextBox = Nothing

        ' Every marker the checks below can set is blanked first, so a marker set on an earlier
        ' postback does not survive into this one; after the checks, each marker shows "ERR",
        ' "CHK" or stays empty.
        Try

            '正誤リセット
            J0011MK.Text = ""
            J0015MK.Text = ""
            J0022MK.Text = ""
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
            J2082MK.Text = "" '(第2)
            J2087MK.Text = "" '(第2)
            J2088MK.Text = "" '(第2)
            J2092MK.Text = "" '(第2)
            J2097MK.Text = "" '(第2)
            J2098MK.Text = "" '(第2)
            J2102MK.Text = "" '(第2)
            J2107MK.Text = "" '(第2)
            J2108MK.Text = "" '(第2)
            J2112MK.Text = "" '(第2)
            J2117MK.Text = "" '(第2)
            J2118MK.Text = "" '(第2)
            J2122MK.Text = "" '(第2)
            J2127MK.Text = "" '(第2)
            J2128MK.Text = "" '(第2)
            J2202MK.Text = "" '(第2)
            ' The J22xx markers are cleared alongside their J220x partners because the EJ06244,
            ' EJ06245 and EJ06258 checks below set them in pairs.
            J2212MK.Text = ""
            J2207MK.Text = "" '(第2)
            J2217MK.Text = ""
            J2208MK.Text = "" '(第2)
            J2218MK.Text = ""
            J3042MK.Text = "" '(第3)
            J3047MK.Text = ""
            J3048MK.Text = ""
            J3052MK.Text = "" '(第3)
            J3057MK.Text = ""
            J3058MK.Text = ""
            J3062MK.Text = "" '(第3)
            J3067MK.Text = ""
            J3068MK.Text = ""
            J3072MK.Text = "" '(第3)
            J3077MK.Text = ""
            J3078MK.Text = ""
            J3082MK.Text = "" '(第3)
            J3087MK.Text = ""
            J3088MK.Text = ""
            J3092MK.Text = "" '(第3)
            J3097MK.Text = ""
            J3098MK.Text = ""
            J3102MK.Text = "" '(第3)
            J3107MK.Text = ""
            J3108MK.Text = ""
            J3112MK.Text = "" '(第3)
            J3117MK.Text = ""
            J3118MK.Text = ""
            J3122MK.Text = "" '(第3)
            J3127MK.Text = ""
            J3128MK.Text = ""
            J3202MK.Text = ""
            J3212MK.Text = ""
            J3207MK.Text = ""
            J3217MK.Text = ""
            J3208MK.Text = ""
            J3218MK.Text = ""
            J5211MK.Text = "" '(第2)
            J5212MK.Text = ""
            J5217MK.Text = ""
            J5219MK.Text = ""
            J5191MK.Text = "" '(第2)

            PFOC = Nothing

            ' Order matters here: both delete calls, then J06002CHK(0), then HJERR作(60), and only
            ' after all of them the Exist queries, which read HJERR as left by this sequence.
            cCHK.HJERR削()
            cCHK.HJERRW削()

            ' Each Exist call below receives an error code, the table name HJERR, the column ERRCD
            ' and a 正誤 condition; '×' conditions lead to "ERR" markers and '△' conditions lead to
            ' "CHK" markers.
            cCHK.J06002CHK(0)

            '正誤作成
            cCHK.HJERR作(60)

            'エラーチェック
            If cCHK.Exist(1, "EJ06237", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' The three '×' codes at the top each mark one J00xx marker and one J52xx marker,
                ' so the same error shows in two places on the page.
                J0011MK.Text = "ERR"
                J5212MK.Text = "ERR"
                ' Because these '×' checks come first, they take focus ahead of any '△' check; for
                ' example, if both EJ06238 and EJ06216 match, focus goes to J0015, not J204201.
                If PFOC Is Nothing Then PFOC = J0011
            End If
            If cCHK.Exist(1, "EJ06238", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0015MK.Text = "ERR"
                J5217MK.Text = "ERR"
                If PFOC Is Nothing Then PFOC = J0015
            End If
            If cCHK.Exist(1, "EJ06256", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
                J5219MK.Text = "ERR"
                If PFOC Is Nothing Then PFOC = J0022
            End If
            If cCHK.Exist(1, "EJ06216", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' From here, each '△' code in the second block sets a row of three markers and
                ' focuses one J2042xx box; the codes EJ06216 to EJ06222, then EJ06250 and EJ06251,
                ' map in order to J204201 through J204209.
                J2042MK.Text = "CHK"
                J2047MK.Text = "CHK"
                J2048MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J204201
            End If
            If cCHK.Exist(1, "EJ06217", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2052MK.Text = "CHK"
                J2057MK.Text = "CHK"
                J2058MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J204202
            End If
            If cCHK.Exist(1, "EJ06218", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2062MK.Text = "CHK"
                J2067MK.Text = "CHK"
                J2068MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J204203
            End If
            If cCHK.Exist(1, "EJ06219", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2072MK.Text = "CHK"
                J2077MK.Text = "CHK"
                J2078MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J204204
            End If
            If cCHK.Exist(1, "EJ06220", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2082MK.Text = "CHK" '(第2)
                J2087MK.Text = "CHK" '(第2)
                J2088MK.Text = "CHK" '(第2)
                If PFOC Is Nothing Then PFOC = J204205
            End If
            If cCHK.Exist(1, "EJ06221", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2092MK.Text = "CHK" '(第2)
                J2097MK.Text = "CHK" '(第2)
                J2098MK.Text = "CHK" '(第2)
                If PFOC Is Nothing Then PFOC = J204206
            End If
            If cCHK.Exist(1, "EJ06222", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2102MK.Text = "CHK" '(第2)
                J2107MK.Text = "CHK" '(第2)
                J2108MK.Text = "CHK" '(第2)
                If PFOC Is Nothing Then PFOC = J204207
            End If
            If cCHK.Exist(1, "EJ06250", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2112MK.Text = "CHK" '(第2)
                J2117MK.Text = "CHK" '(第2)
                J2118MK.Text = "CHK" '(第2)
                If PFOC Is Nothing Then PFOC = J204208
            End If
            If cCHK.Exist(1, "EJ06251", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2122MK.Text = "CHK" '(第2)
                J2127MK.Text = "CHK" '(第2)
                J2128MK.Text = "CHK" '(第2)
                If PFOC Is Nothing Then PFOC = J204209
            End If
            If cCHK.Exist(1, "EJ06244", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' These three codes mark only a pair of markers each and focus the J2212, J2217 or
                ' J2218 box.
                J2202MK.Text = "CHK" '(第2)
                J2212MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J2212
            End If
            If cCHK.Exist(1, "EJ06245", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2207MK.Text = "CHK" '(第2)
                J2217MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J2217
            End If
            If cCHK.Exist(1, "EJ06258", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2208MK.Text = "CHK" '(第2)
                J2218MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J2218
            End If
            If cCHK.Exist(1, "EJ06223", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The third block follows the same pattern as the second, using J30xx/J31xx
                ' markers and the boxes J304201 to J304209; focus reaches here only if no earlier
                ' check has set PFOC.
                J3042MK.Text = "CHK" '(第3)
                J3047MK.Text = "CHK"
                J3048MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J304201
            End If
            If cCHK.Exist(1, "EJ06224", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3052MK.Text = "CHK" '(第3)
                J3057MK.Text = "CHK"
                J3058MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J304202
            End If
            If cCHK.Exist(1, "EJ06225", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3062MK.Text = "CHK" '(第3)
                J3067MK.Text = "CHK"
                J3068MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J304203
            End If
            If cCHK.Exist(1, "EJ06226", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3072MK.Text = "CHK" '(第3)
                J3077MK.Text = "CHK"
                J3078MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J304204
            End If
            If cCHK.Exist(1, "EJ06227", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3082MK.Text = "CHK" '(第3)
                J3087MK.Text = "CHK"
                J3088MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J304205
            End If
            If cCHK.Exist(1, "EJ06228", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3092MK.Text = "CHK" '(第3)
                J3097MK.Text = "CHK"
                J3098MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J304206
            End If
            If cCHK.Exist(1, "EJ06229", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3102MK.Text = "CHK" '(第3)
                J3107MK.Text = "CHK"
                J3108MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J304207
            End If
            If cCHK.Exist(1, "EJ06252", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3112MK.Text = "CHK" '(第3)
                J3117MK.Text = "CHK"
                J3118MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J304208
            End If
            If cCHK.Exist(1, "EJ06253", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3122MK.Text = "CHK" '(第3)
                J3127MK.Text = "CHK"
                J3128MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J304209
            End If
            If cCHK.Exist(1, "EJ06246", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' Two-marker pairs again, focusing J3212, J3217 or J3218.
                J3202MK.Text = "CHK" '(第3)
                J3212MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J3212
            End If
            If cCHK.Exist(1, "EJ06247", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3207MK.Text = "CHK" '(第3)
                J3217MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J3217
            End If
            If cCHK.Exist(1, "EJ06259", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3208MK.Text = "CHK" '(第3)
                J3218MK.Text = "CHK"
                If PFOC Is Nothing Then PFOC = J3218
            End If
            If cCHK.Exist(1, "EJ06239", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' EJ06239 and EJ06240 only set a marker and never assign PFOC, so they cannot move
                ' focus even when they are the only matches.
                J5211MK.Text = "CHK" '(第2)
            End If
            If cCHK.Exist(1, "EJ06240", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5191MK.Text = "CHK" '(第2)
            End If
            If cCHK.Exist(1, "EJ06241", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' This '×' check runs after the EJ06240 '△' check on the same marker, so when both
                ' match, "ERR" overwrites "CHK" and J5191MK ends as "ERR".
                J5191MK.Text = "ERR" '(第2)
            End If

            If Not PFOC Is Nothing Then
                ' Focus is set only when some check assigned PFOC; with no matches the page keeps
                ' its current focus.
                PFOC.Focus()
            End If
            ' gikbn1 is set to 2 before pm goes into Session("Param"), and both happen before the
            ' print window is requested.
            pm.gikbn1 = 2
            Session("Param") = pm

            ' The error-print window is opened whether or not any marker was set, and the function
            ' then returns True.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Return True

        Catch ex As Exception
            ' Any exception in the sequence is shown through JMsgBox with the method name, and the
            ' function returns the False set at its start.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs after the Return as well as after the Catch, so the checker is closed on every
            ' path through the Try.
            cCHK.Close()
        End Try

    End Function

    ''' <summary>
    ''' SELECT文作成            
    ''' </summary>
    ''' <returns>SQL文</returns>
    Private Function Sql_Select_Set() As String
        Dim Sql As String = ""

        ' The column list is built by appending one "tb1." or "tb2." column at a time, each with a
        ' leading comma except the first, and every column is aliased with a tb1_ or tb2_ prefix.
        Sql = "select "
        ' The prefixed aliases keep columns from the two tables apart in the result, which matters
        ' for names such as UPDCHK that are read from both.
        Sql += " tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.J0011 as tb1_J0011"
        Sql += ",tb1.J0012 as tb1_J0012"
        Sql += ",tb1.J0015 as tb1_J0015"
        Sql += ",tb1.J0019 as tb1_J0019"
        Sql += ",tb1.J0022 as tb1_J0022"

        Sql += ",tb1.J1212 as tb1_J1212"
        Sql += ",tb1.J1217 as tb1_J1217"
        Sql += ",tb1.J1218 as tb1_J1218"

        Sql += ",tb1.J2212 as tb1_J2212"
        Sql += ",tb1.J2217 as tb1_J2217"
        Sql += ",tb1.J2218 as tb1_J2218"

        ' tb1 supplies the J204xxx groups, each numbered 01 to 09 within its group, plus the J22xx
        ' columns.
        Sql += ",tb1.J204001 as tb1_J204001"
        Sql += ",tb1.J204002 as tb1_J204002"
        Sql += ",tb1.J204003 as tb1_J204003"
        Sql += ",tb1.J204004 as tb1_J204004"
        Sql += ",tb1.J204005 as tb1_J204005"
        Sql += ",tb1.J204006 as tb1_J204006"
        Sql += ",tb1.J204007 as tb1_J204007"
        Sql += ",tb1.J204008 as tb1_J204008"
        Sql += ",tb1.J204009 as tb1_J204009"
        Sql += ",tb1.J204101 as tb1_J204101"
        Sql += ",tb1.J204102 as tb1_J204102"
        Sql += ",tb1.J204103 as tb1_J204103"
        Sql += ",tb1.J204104 as tb1_J204104"
        Sql += ",tb1.J204105 as tb1_J204105"
        Sql += ",tb1.J204106 as tb1_J204106"
        Sql += ",tb1.J204107 as tb1_J204107"
        Sql += ",tb1.J204108 as tb1_J204108"
        Sql += ",tb1.J204109 as tb1_J204109"
        Sql += ",tb1.J204201 as tb1_J204201"
        Sql += ",tb1.J204202 as tb1_J204202"
        Sql += ",tb1.J204203 as tb1_J204203"
        Sql += ",tb1.J204204 as tb1_J204204"
        Sql += ",tb1.J204205 as tb1_J204205"
        Sql += ",tb1.J204206 as tb1_J204206"
        Sql += ",tb1.J204207 as tb1_J204207"
        Sql += ",tb1.J204208 as tb1_J204208"
        Sql += ",tb1.J204209 as tb1_J204209"
        Sql += ",tb1.J204701 as tb1_J204701" '(第2)
        Sql += ",tb1.J204702 as tb1_J204702" '(第2)
        Sql += ",tb1.J204703 as tb1_J204703" '(第2)
        Sql += ",tb1.J204704 as tb1_J204704" '(第2)
        Sql += ",tb1.J204705 as tb1_J204705" '(第2)
        Sql += ",tb1.J204706 as tb1_J204706" '(第2)
        Sql += ",tb1.J204707 as tb1_J204707" '(第2)
        Sql += ",tb1.J204708 as tb1_J204708" '(第2)
        Sql += ",tb1.J204709 as tb1_J204709" '(第2)
        Sql += ",tb1.J204801 as tb1_J204801" '(第2)
        Sql += ",tb1.J204802 as tb1_J204802" '(第2)
        Sql += ",tb1.J204803 as tb1_J204803" '(第2)
        Sql += ",tb1.J204804 as tb1_J204804" '(第2)
        Sql += ",tb1.J204805 as tb1_J204805" '(第2)
        Sql += ",tb1.J204806 as tb1_J204806" '(第2)
        Sql += ",tb1.J204807 as tb1_J204807" '(第2)
        Sql += ",tb1.J204808 as tb1_J204808" '(第2)
        Sql += ",tb1.J204809 as tb1_J204809" '(第2)
        Sql += ",tb1.J204401 as tb1_J204401" '(第2)
        Sql += ",tb1.J204402 as tb1_J204402" '(第2)
        Sql += ",tb1.J204403 as tb1_J204403" '(第2)
        Sql += ",tb1.J204404 as tb1_J204404" '(第2)
        Sql += ",tb1.J204405 as tb1_J204405" '(第2)
        Sql += ",tb1.J204406 as tb1_J204406" '(第2)
        Sql += ",tb1.J204407 as tb1_J204407" '(第2)
        Sql += ",tb1.J204408 as tb1_J204408" '(第2)
        Sql += ",tb1.J204409 as tb1_J204409" '(第2)
        Sql += ",tb1.J204501 as tb1_J204501" '(第2)
        Sql += ",tb1.J204502 as tb1_J204502" '(第2)
        Sql += ",tb1.J204503 as tb1_J204503" '(第2)
        Sql += ",tb1.J204504 as tb1_J204504" '(第2)
        Sql += ",tb1.J204505 as tb1_J204505" '(第2)
        Sql += ",tb1.J204506 as tb1_J204506" '(第2)
        Sql += ",tb1.J204507 as tb1_J204507" '(第2)
        Sql += ",tb1.J204508 as tb1_J204508" '(第2)
        Sql += ",tb1.J204509 as tb1_J204509" '(第2)
        Sql += ",tb1.J2021 as tb1_J2021"
        Sql += ",tb1.J2031 as tb1_J2031"

        Sql += ",tb1.J2201 as tb1_J2201"
        Sql += ",tb1.J2202 as tb1_J2202"
        Sql += ",tb1.J2207 as tb1_J2207"
        Sql += ",tb1.J2208 as tb1_J2208"
        Sql += ",tb1.J2205 as tb1_J2205"
        Sql += ",tb1.J2211 as tb1_J2211"
        Sql += ",tb1.J2215 as tb1_J2215"
        Sql += ",tb1.J2221 as tb1_J2221"

        ' tb2 supplies the matching J304xxx groups plus the J32xx, J42xx and J52xx columns.
        Sql += ",tb2.J304001 as tb2_J304001"
        Sql += ",tb2.J304002 as tb2_J304002"
        Sql += ",tb2.J304003 as tb2_J304003"
        Sql += ",tb2.J304004 as tb2_J304004"
        Sql += ",tb2.J304005 as tb2_J304005"
        Sql += ",tb2.J304006 as tb2_J304006"
        Sql += ",tb2.J304007 as tb2_J304007"
        Sql += ",tb2.J304008 as tb2_J304008"
        Sql += ",tb2.J304009 as tb2_J304009"
        Sql += ",tb2.J304101 as tb2_J304101"
        Sql += ",tb2.J304102 as tb2_J304102"
        Sql += ",tb2.J304103 as tb2_J304103"
        Sql += ",tb2.J304104 as tb2_J304104"
        Sql += ",tb2.J304105 as tb2_J304105"
        Sql += ",tb2.J304106 as tb2_J304106"
        Sql += ",tb2.J304107 as tb2_J304107"
        Sql += ",tb2.J304108 as tb2_J304108"
        Sql += ",tb2.J304109 as tb2_J304109"
        Sql += ",tb2.J304201 as tb2_J304201"
        Sql += ",tb2.J304202 as tb2_J304202"
        Sql += ",tb2.J304203 as tb2_J304203"
        Sql += ",tb2.J304204 as tb2_J304204"
        Sql += ",tb2.J304205 as tb2_J304205"
        Sql += ",tb2.J304206 as tb2_J304206"
        Sql += ",tb2.J304207 as tb2_J304207"
        Sql += ",tb2.J304208 as tb2_J304208"
        Sql += ",tb2.J304209 as tb2_J304209"
        Sql += ",tb2.J304701 as tb2_J304701"
        Sql += ",tb2.J304702 as tb2_J304702"
        Sql += ",tb2.J304703 as tb2_J304703"
        Sql += ",tb2.J304704 as tb2_J304704"
        Sql += ",tb2.J304705 as tb2_J304705"
        Sql += ",tb2.J304706 as tb2_J304706"
        Sql += ",tb2.J304707 as tb2_J304707"
        Sql += ",tb2.J304708 as tb2_J304708"
        Sql += ",tb2.J304709 as tb2_J304709"
        Sql += ",tb2.J304401 as tb2_J304401"
        Sql += ",tb2.J304402 as tb2_J304402"
        Sql += ",tb2.J304403 as tb2_J304403"
        Sql += ",tb2.J304404 as tb2_J304404"
        Sql += ",tb2.J304405 as tb2_J304405"
        Sql += ",tb2.J304406 as tb2_J304406"
        Sql += ",tb2.J304407 as tb2_J304407"
        Sql += ",tb2.J304408 as tb2_J304408"
        Sql += ",tb2.J304409 as tb2_J304409"
        Sql += ",tb2.J304501 as tb2_J304501"
        Sql += ",tb2.J304502 as tb2_J304502"
        Sql += ",tb2.J304503 as tb2_J304503"
        Sql += ",tb2.J304504 as tb2_J304504"
        Sql += ",tb2.J304505 as tb2_J304505"
        Sql += ",tb2.J304506 as tb2_J304506"
        Sql += ",tb2.J304507 as tb2_J304507"
        Sql += ",tb2.J304508 as tb2_J304508"
        Sql += ",tb2.J304509 as tb2_J304509"
        Sql += ",tb2.J3212 as tb2_J3212"
        Sql += ",tb2.J3217 as tb2_J3217"
        Sql += ",tb2.J304801 as tb2_J304801" '(第2)
        Sql += ",tb2.J304802 as tb2_J304802" '(第2)
        Sql += ",tb2.J304803 as tb2_J304803" '(第2)
        Sql += ",tb2.J304804 as tb2_J304804" '(第2)
        Sql += ",tb2.J304805 as tb2_J304805" '(第2)
        Sql += ",tb2.J304806 as tb2_J304806" '(第2)
        Sql += ",tb2.J304807 as tb2_J304807" '(第2)
        Sql += ",tb2.J304808 as tb2_J304808" '(第2)
        Sql += ",tb2.J304809 as tb2_J304809" '(第2)
        Sql += ",tb2.J3218 as tb2_J3218"
        Sql += ",tb2.J3191 as tb2_J3191"
        Sql += ",tb2.J4212 as tb2_J4212"
        Sql += ",tb2.J4217 as tb2_J4217"
        Sql += ",tb2.J4218 as tb2_J4218"
        Sql += ",tb2.J2191 as tb2_J2191"
        Sql += ",tb2.J3021 as tb2_J3021"
        Sql += ",tb2.J3031 as tb2_J3031"

        Sql += ",tb2.J3201 as tb2_J3201"
        Sql += ",tb2.J3202 as tb2_J3202"
        Sql += ",tb2.J3207 as tb2_J3207"
        Sql += ",tb2.J3208 as tb2_J3208"
        Sql += ",tb2.J3205 as tb2_J3205"
        Sql += ",tb2.J3211 as tb2_J3211"
        Sql += ",tb2.J3215 as tb2_J3215"
        Sql += ",tb2.J3221 as tb2_J3221"

        Sql += ",tb2.J5211 as tb2_J5211" '(第2)
        Sql += ",tb2.J5212 as tb2_J5212"
        Sql += ",tb2.J5217 as tb2_J5217"
        Sql += ",tb2.J5219 as tb2_J5219"
        Sql += ",tb2.J5215 as tb2_J5215"
        Sql += ",tb2.J5213 as tb2_J5213"
        Sql += ",tb2.J5218 as tb2_J5218"
        Sql += ",tb2.J5220 as tb2_J5220"
        Sql += ",tb2.J5191 as tb2_J5191" '(第2)

        ' UPDCHK is taken from both tables under separate aliases, so each table's value can be
        ' read independently from one row.
        Sql += ",tb1.UPDCHK as tb1_UPDCHK"
        Sql += ",tb2.UPDCHK as tb2_UPDCHK"
        Sql += " from JISY07001 as tb1"
        ' An inner join on all four keys, so a row is returned only when both tables hold a record
        ' with the same NENDO, TCD, HCD and DIV.
        Sql += " inner join JISY07002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' gﾈﾝﾄﾞ is put in quotes and each single quote inside it is doubled, so a value such as
        ' ab'c becomes 'ab''c' in the statement.
        Sql += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        ' TCD and HCD are appended without quotes through ToString, so they go into the statement
        ' as bare numbers.
        Sql += "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        Sql += "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' This range check joins the equality test on HCD, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 350 matches the
        ' equality but fails the range, and the query returns no rows.
        Sql += "  and   tb1.HCD between 001 and 299"
        ' DIV is fixed at 01 here rather than read from gdiv; the join carries the same DIV to
        ' tb2.
        Sql += "   and   tb1.DIV = 01"

        ' The statement ends with a semicolon, so the caller receives a complete single statement.
        Sql += ";"

        ' Only the SQL text is returned; this method neither opens a connection nor runs the
        ' query.
        Return Sql

    End Function


End Class
