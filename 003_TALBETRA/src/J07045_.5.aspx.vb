' Validates the page's entries through a ClsCheck instance and marks each field's marker control
' with CHK or ERR, based on which error codes cc.Exist reports. It then moves input focus to the
' first flagged field from a fixed priority order. All markers are cleared first and then filled
' in four passes: three passes of codes checked with 正誤 = '△' set CHK, and a final pass with 正誤 =
' '×' sets ERR, so ERR overrides CHK on the same marker. After marking, pm is stored in Session
' and a JPRINT.aspx window is opened. A second function builds a SELECT over JISY0824 filtered by
' the page's gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07045画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every step inside the Try finishes without an exception. Along the
    ''' way it resets and repaints all marker controls, picks one TextBox to focus, stores pm in
    ''' Session and opens the print window.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Default result, so an exception caught below leaves the function returning False.
        Data_Check = False
        ' cc.Open runs before the Try block, so an exception from it, or from the assignments that
        ' follow, reaches the caller instead of being reported through JMsgBox.
        Dim cc As New ClsCheck
        cc.Open()
        ' The page-level values are copied into cc before any check method is called, so HJERR削,
        ' J07045CHK and the other calls below run with this page's current settings.
        cc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cc.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cc.gdiv = gdiv

        ' Holds the first TextBox chosen for focus. Each focus-setting branch assigns it only
        ' while it is still Nothing, so the earliest matching check in source order wins, not the
        ' earliest field on the page.
        Dim focusobj As TextBox = Nothing

        Try
            ' Every marker is blanked first because the checks below only ever write CHK or ERR
            ' and never clear. Without this, a marker set on an earlier postback would stay
            ' visible after its problem is corrected.
            J0001MK.Text = ""
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0025MK.Text = ""
            J0026MK.Text = ""
            J0027MK.Text = ""
            J0028MK.Text = ""
            J0029MK.Text = ""
            J0031MK.Text = ""
            J0032MK.Text = ""
            J0033MK.Text = ""
            J0041MK.Text = ""
            J0042MK.Text = ""
            J0043MK.Text = ""
            J0045MK.Text = ""
            J0046MK.Text = ""
            J0047MK.Text = ""
            J0048MK.Text = ""
            J0049MK.Text = ""
            J0051MK.Text = ""
            J0052MK.Text = ""
            J0053MK.Text = ""
            J0071MK.Text = ""
            J0072MK.Text = ""
            J0073MK.Text = ""
            J0081MK.Text = ""
            J0082MK.Text = ""
            J0083MK.Text = ""
            J0085MK.Text = ""
            J0086MK.Text = ""
            J0088MK.Text = ""
            J0089MK.Text = ""
            J0091MK.Text = ""
            J0092MK.Text = ""
            J0093MK.Text = ""
            J0101MK.Text = ""
            J0102MK.Text = ""
            J0103MK.Text = ""
            J0105MK.Text = ""
            J0106MK.Text = ""
            J0108MK.Text = ""
            J0109MK.Text = ""
            J0111MK.Text = ""
            J0112MK.Text = ""
            J0113MK.Text = ""
            J0131MK.Text = ""
            J0132MK.Text = ""
            J0133MK.Text = ""
            J0141MK.Text = ""
            J0142MK.Text = ""
            J0143MK.Text = ""
            J0161MK.Text = ""
            J0162MK.Text = ""
            J0163MK.Text = ""
            J0171MK.Text = ""
            J0172MK.Text = ""
            J0173MK.Text = ""
            J0191MK.Text = ""
            J0192MK.Text = ""

            focusobj = Nothing
            ' These four cc calls run in this fixed order, and every Exist lookup below runs only
            ' after all of them have returned.
            cc.HJERR削()

            cc.HJERRW削()
            cc.J07045CHK(0)
            cc.HJERR作(80)


            ' First pass: each lookup that succeeds for 正誤 = '△' marks one field with CHK and
            ' offers that field's TextBox as the focus target. For example, if codes EJ74527 and
            ' EJ74529 both match, J0031MK and J0051MK both show CHK but focus goes to J0031,
            ' because its check comes first.
            If cc.Exist(1, "EJ74525", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0011MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0011

                End If
            End If
            ' Same pattern as above: code EJ74527 flags J0031 and proposes it for focus if nothing
            ' earlier was chosen.
            If cc.Exist(1, "EJ74527", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0031MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0031

                End If
            End If
            If cc.Exist(1, "EJ74529", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0051MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0051

                End If
            End If
            ' Code EJ74544 marks J0071MK, and J0071 becomes the focus target only if none of the
            ' three earlier codes in this pass matched.
            If cc.Exist(1, "EJ74544", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0071MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0071

                End If
            End If
            If cc.Exist(1, "EJ74546", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0091MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0091

                End If
            End If
            If cc.Exist(1, "EJ74548", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0111MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0111

                End If
            End If
            ' The J0131, J0141, J0161 and J0171 checks follow the same first-hit focus rule as the
            ' ones above.
            If cc.Exist(1, "EJ74555", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0131MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0131

                End If
            End If
            If cc.Exist(1, "EJ74556", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0141MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0141

                End If
            End If
            If cc.Exist(1, "EJ74557", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0161MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0161

                End If
            End If
            If cc.Exist(1, "EJ74558", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0171MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0171

                End If
            End If

            ' Second pass: these codes with 正誤 = '△' only set CHK and never change focusobj. A
            ' field flagged here alone therefore shows a marker but does not receive focus.
            If cc.Exist(1, "EJ74520", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0013MK.Text = "CHK"

            End If
            If cc.Exist(1, "EJ74521", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0023MK.Text = "CHK"

            End If
            If cc.Exist(1, "EJ74522", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0033MK.Text = "CHK"

            End If
            If cc.Exist(1, "EJ74523", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0043MK.Text = "CHK"

            End If
            If cc.Exist(1, "EJ74524", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0053MK.Text = "CHK"

            End If
            ' EJ74526 marks J0021MK, which is also written by EJ74568 and EJ74502 below. The last
            ' matching assignment decides what the marker finally shows.
            If cc.Exist(1, "EJ74526", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0021MK.Text = "CHK"

            End If
            If cc.Exist(1, "EJ74528", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0041MK.Text = "CHK"

            End If
            If cc.Exist(1, "EJ74551", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0133MK.Text = "CHK"

            End If
            If cc.Exist(1, "EJ74552", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0143MK.Text = "CHK"

            End If
            If cc.Exist(1, "EJ74553", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0163MK.Text = "CHK"

            End If
            If cc.Exist(1, "EJ74554", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0173MK.Text = "CHK"

            End If
            ' EJ74545 sets J0081MK to CHK, but EJ74530 in the ERR pass can later overwrite it with
            ' ERR.
            If cc.Exist(1, "EJ74545", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0081MK.Text = "CHK"

            End If
            If cc.Exist(1, "EJ74547", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0101MK.Text = "CHK"

            End If
            ' Third pass: each code marks a pair of fields, such as J0011MK and J0012MK, and
            ' proposes the second field of the pair for focus. Because this pass runs after the
            ' first, J0012 receives focus only when no first-pass code matched.
            If cc.Exist(1, "EJ74567", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                ' Re-marking J0011MK here is harmless if EJ74525 already set it, since the value
                ' written is the same CHK.
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0012

                End If
            End If
            If cc.Exist(1, "EJ74568", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                ' EJ74568 marks J0021MK and J0022MK but leaves focusobj untouched, unlike the
                ' other pair checks in this pass.
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"


            End If
            If cc.Exist(1, "EJ74569", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0032

                End If
            End If
            If cc.Exist(1, "EJ74570", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                ' EJ74570 likewise marks J0041MK and J0042MK without proposing a focus target.
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"


            End If
            ' EJ74571 marks the J0051/J0052 pair. Focus goes to J0052 only if no earlier
            ' focus-setting check, including EJ74529 for J0051, has already matched.
            If cc.Exist(1, "EJ74571", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0052

                End If
            End If
            ' The four pairs from here down (J0131/J0132, J0141/J0142, J0161/J0162, J0171/J0172)
            ' repeat the mark-both, focus-second rule.
            If cc.Exist(1, "EJ74577", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0132

                End If
            End If
            If cc.Exist(1, "EJ74578", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0142

                End If
            End If
            If cc.Exist(1, "EJ74579", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0162

                End If
            End If
            If cc.Exist(1, "EJ74580", "HJERR", "ERRCD", "正誤 = '" & "△" & "' ") Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If focusobj Is Nothing Then
                    focusobj = J0172

                End If
            End If

            '指摘事項のセット

            If cc.Exist(1, "EJ74501", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                ' Final pass: codes checked with 正誤 = '×' write ERR. Because this pass runs last,
                ' ERR replaces any CHK written earlier. For example, if EJ74526 set J0021MK to CHK
                ' and EJ74502 also matches, the marker ends as ERR. None of these checks touch
                ' focusobj.
                J0001MK.Text = "ERR"


            End If
            If cc.Exist(1, "EJ74502", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                ' J0021MK can receive CHK from EJ74526 and EJ74568, and then ERR from this check.
                ' The marker ends as ERR whenever this code matches.
                J0021MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74503", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0022MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74504", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0023MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74506", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0025MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74507", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0026MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74508", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0027MK.Text = "ERR"

            End If

            If cc.Exist(1, "EJ74509", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0028MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74510", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0029MK.Text = "ERR"

            End If
            ' J0041MK follows the same override order: CHK from EJ74528 or EJ74570, then ERR here
            ' if EJ74511 matches.
            If cc.Exist(1, "EJ74511", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0041MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74512", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0042MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74513", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0043MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74515", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0045MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74516", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0046MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74517", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0047MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74518", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0048MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74519", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0049MK.Text = "ERR"

            End If
            ' EJ74530 can turn J0081MK from CHK (set by EJ74545) into ERR.
            If cc.Exist(1, "EJ74530", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0081MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74531", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0082MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74532", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0083MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74533", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0085MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74534", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0086MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74535", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0088MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74536", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0089MK.Text = "ERR"

            End If
            ' EJ74537 can likewise turn J0101MK from CHK (set by EJ74547) into ERR.
            If cc.Exist(1, "EJ74537", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0101MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74538", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0102MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74539", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0103MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74540", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0105MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74541", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0106MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74542", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0108MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74543", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0109MK.Text = "ERR"

            End If
            ' J0191MK and J0192MK are set only in this ERR pass, never to CHK.
            If cc.Exist(1, "EJ74549", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0191MK.Text = "ERR"

            End If
            If cc.Exist(1, "EJ74550", "HJERR", "ERRCD", "正誤 = '" & "×" & "' ") Then
                J0192MK.Text = "ERR"

            End If
            ' Focus is requested only when at least one focus-setting CHK check matched. When only
            ' ERR or second-pass findings exist, focusobj stays Nothing and no field is focused.
            If Not focusobj Is Nothing Then

                ' In ASP.NET, calling Focus on a server control asks the rendered page to place
                ' the cursor in that TextBox when the response loads in the browser.
                focusobj.Focus()
            End If

            ' gikbn1 is set before pm is placed in Session under "Param", so whatever reads
            ' Session("Param") sees the value 2.
            pm.gikbn1 = 2
            '帳票出力情報の保持
            Session("Param") = pm

            'Shframeの指摘事項表示のウィンドウオープン
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reached only after marking, focus, the session write and the window call have all
            ' succeeded. Any exception before this point skips it and leaves the result False.
            Data_Check = True

        Catch ex As System.Exception
            ' Errors are reported through JMsgBox with the method name and the exception message
            ' instead of being rethrown, so the caller only sees a False result.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both the success path and the exception path, so cc is closed once the Try
            ' block has been entered.
            cc.Close()
        End Try
    End Function


    ''' <summary>
    ''' Builds the query text by appending one fragment at a time to the function's own return
    ''' variable. It returns a single statement that selects the listed JISY0824 columns, each under
    ''' an alias, plus UPDCHK, filtered to one combination of the three page values.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' The empty assignment is immediately replaced by "select ", so the result always starts
        ' with that keyword.
        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        ' The first column is preceded by a space instead of a comma. Each later column starts
        ' with a comma, so the list joins into valid SQL without a trailing comma.
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"                '年度
        ' Every column is aliased as tb1_ plus its own name. For example, TCD comes back as
        ' tb1_TCD and J0011 as tb1_J0011, so results are read by these alias names.
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"              '都道府県番号
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"              'シリアル番号
        ' Columns are not in strict numeric order. The grouped columns (J0011 to J0177) come first
        ' and the remaining ones (J0001 onward) follow, so any code reading by position depends on
        ' this exact sequence.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0011 as tb1_J0011"          '開校年月日_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0012 as tb1_J0012"          '開校年月日_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0015 as tb1_J0015"          '廃校年月日_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0016 as tb1_J0016"          '廃校年月日_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0017 as tb1_J0017"          '廃校年月日_日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0031 as tb1_J0031"          'アンケート_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0032 as tb1_J0032"          'アンケート_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0035 as tb1_J0035"          'TYT3AH26_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0036 as tb1_J0036"          'TYT3AH26_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0037 as tb1_J0037"          'TYT3AH26_日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0051 as tb1_J0051"          'アンケート_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0052 as tb1_J0052"          'アンケート_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0055 as tb1_J0055"          'TYT3AH30_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0056 as tb1_J0056"          'TYT3AH30_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0057 as tb1_J0057"          'TYT3AH30_日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0071 as tb1_J0071"          'アンケート_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0072 as tb1_J0072"          'アンケート_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0075 as tb1_J0075"          'TYT3AH34_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0076 as tb1_J0076"          'TYT3AH34_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0091 as tb1_J0091"          'アンケート_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0092 as tb1_J0092"          'アンケート_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0095 as tb1_J0095"          'TYT3AH38_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0096 as tb1_J0096"          'TYT3AH38_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0111 as tb1_J0111"          'アンケート_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0112 as tb1_J0112"          'アンケート_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0115 as tb1_J0115"          'TYT3AH42_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0116 as tb1_J0116"          'TYT3AH42_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0131 as tb1_J0131"          'アンケート_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0132 as tb1_J0132"          'アンケート_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0135 as tb1_J0135"          'TYT3AH46_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0136 as tb1_J0136"          'TYT3AH46_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0137 as tb1_J0137"          'TYT3AH46_日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0141 as tb1_J0141"          'アンケート_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0142 as tb1_J0142"          'アンケート_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0145 as tb1_J0145"          'TYT3AH50_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0146 as tb1_J0146"          'TYT3AH50_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0147 as tb1_J0147"          'TYT3AH50_日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0161 as tb1_J0161"          'アンケート_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0162 as tb1_J0162"          'アンケート_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0165 as tb1_J0165"          'TYT3AH54_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0166 as tb1_J0166"          'TYT3AH54_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0167 as tb1_J0167"          'TYT3AH54_日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0171 as tb1_J0171"          'アンケート_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0172 as tb1_J0172"          'アンケート_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0175 as tb1_J0175"          'TYT3AH58_年
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0176 as tb1_J0176"          'TYT3AH58_月
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0177 as tb1_J0177"          'TYT3AH58_日
        ' This block continues the same alias pattern for the other fields. Adding or removing a
        ' line changes both the alias set and the column positions in the result.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0001 as tb1_J0001"          '学校法人名
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0013 as tb1_J0013"          '開校年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0018 as tb1_J0018"          '大学の名称
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0019 as tb1_J0019"          '学部等の名称
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0021 as tb1_J0021"          '平成18年度4月1日現在_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0022 as tb1_J0022"          '平成18年度4月1日現在_コーコ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0023 as tb1_J0023"          '平成18年度4月1日現在_ニンズウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0025 as tb1_J0025"          'カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0026 as tb1_J0026"          'コーコ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0027 as tb1_J0027"          'ニンズウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0028 as tb1_J0028"          'カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0029 as tb1_J0029"          'コーコ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0033 as tb1_J0033"          '外国人留学生
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0038 as tb1_J0038"          '開学年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0039 as tb1_J0039"          '廃学年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0041 as tb1_J0041"          '平成18年度4月1日現在_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0042 as tb1_J0042"          '平成18年度4月1日現在_コーコ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0043 as tb1_J0043"          '平成18年度4月1日現在_ニンズウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0045 as tb1_J0045"          'カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0046 as tb1_J0046"          'コーコ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0047 as tb1_J0047"          'ニンズウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0048 as tb1_J0048"          'カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0049 as tb1_J0049"          'コーコ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0053 as tb1_J0053"          '外国人留学生
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0058 as tb1_J0058"          '開学年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0059 as tb1_J0059"          '廃学年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0061 as tb1_J0061"          'カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0062 as tb1_J0062"          'コーコ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0073 as tb1_J0073"          '外国人留学生
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0078 as tb1_J0078"          '開学年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0079 as tb1_J0079"          '廃学年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0081 as tb1_J0081"          '定数
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0082 as tb1_J0082"          '1年_ガッキュウスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0083 as tb1_J0083"          '1年_シツスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0085 as tb1_J0085"          '2年_ガッキュウスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0086 as tb1_J0086"          '2年_シツスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0088 as tb1_J0088"          '3年_ガッキュウスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0089 as tb1_J0089"          '3年_シツスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0093 as tb1_J0093"          '外国人留学生
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0098 as tb1_J0098"          '開学年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0099 as tb1_J0099"          '廃学年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0101 as tb1_J0101"          '定数
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0102 as tb1_J0102"          '1年_ガッキュウスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0103 as tb1_J0103"          '1年_シツスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0105 as tb1_J0105"          '2年_ガッキュウスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0106 as tb1_J0106"          '2年_シツスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0108 as tb1_J0108"          '3年_ガッキュウスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0109 as tb1_J0109"          '3年_シツスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0113 as tb1_J0113"          '外国人留学生
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0118 as tb1_J0118"          '開学年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0119 as tb1_J0119"          '廃学年月日
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0121 as tb1_J0121"          'カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0122 as tb1_J0122"          'コーコ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0133 as tb1_J0133"          '1年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0138 as tb1_J0138"          '2年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0139 as tb1_J0139"          '外国人留学生
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0143 as tb1_J0143"          '1年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0148 as tb1_J0148"          '2年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0149 as tb1_J0149"          '外国人留学生
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0151 as tb1_J0151"          '1年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0152 as tb1_J0152"          '2年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0163 as tb1_J0163"          '1年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0168 as tb1_J0168"          '2年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0169 as tb1_J0169"          '外国人留学生
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0173 as tb1_J0173"          '1年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0178 as tb1_J0178"          '2年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0179 as tb1_J0179"          '外国人留学生
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0181 as tb1_J0181"          '1年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0182 as tb1_J0182"          '2年_カンスウ
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0191 as tb1_J0191"          '合計定員
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0192 as tb1_J0192"          '現員
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0193 as tb1_J0193"          '外国人留学生
        ' UPDCHK is selected alongside the data columns and returned as tb1_UPDCHK.
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"        '更新チェック
        ' The table alias tb1 defined here is the qualifier used by every column above and by the
        ' WHERE clause below, so renaming it means changing all of them.
        Sql_Select_Set = Sql_Select_Set & " from JISY0824 as tb1"
        ' gﾈﾝﾄﾞ is converted with CStr and has each single quote doubled before being placed
        ' inside quotes. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go in unquoted through ToString. For
        ' example, with values 12, 13 and 5 the clause reads NENDO = '12' and TCD = 13 and HCD = 5
        ' and HCD between 001 and 299. Since 001 is the number 1, a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 350 returns no
        ' rows.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD between 001 and 299"
        ' The returned statement always ends with a semicolon after the WHERE clause.
        Sql_Select_Set = Sql_Select_Set & ";"
    End Function
End Class
