' Checks the data entered on a web page and builds the query that reads it back. Data_Check opens
' a ClsCheck and copies the shared page values gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and
' gdiv into it. It then runs the checker's HJERR clearing and building calls and asks, one code at
' a time, whether HJERR holds a '△' or '×' row, showing each hit as "CHK" or "ERR" in a marker
' label. It then moves focus to the first flagged input box, stores pm in the session and opens
' the JPRINT error print window. Sql_Select_Set returns select text for JISY0823, filtered by the
' same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values, so both methods read the page's shared
' fields and need them set before they are called.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls

Partial Public Class J07035画
    Inherits System.Web.UI.Page
    '-------------------------------------------------------------------------------
    '　エラーデータチェック処理
    '-------------------------------------------------------------------------------
    Private Function Data_Check() As Boolean
        ' This stays False when any step in the Try throws. True is set only after the print
        ' window has been requested.
        Dim wrtn As Boolean = False
        ' Open is called outside the Try, so an exception from Open goes to the caller and not to
        ' JMsgBox. Close in the Finally runs only once the Try has been entered.
        Dim sqlChk As New ClsCheck
        sqlChk.Open()
        '共通による変数セット
        sqlChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the two values below are the same ones that Sql_Select_Set places in
        ' its where clause. gﾈﾝｹﾞﾂ and gdiv go only to the checker. All five are copied before any
        ' checker call inside the Try, so every later call sees the same selection.
        sqlChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        sqlChk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        sqlChk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        sqlChk.gdiv = gdiv
        ' errf keeps the first field that any check assigns, because each branch sets it only
        ' while it is still Nothing. The order of the checks below therefore decides focus: the
        ' first-column warnings (J0011 to J0171) win over the second-column ones (J0012, J0032 and
        ' so on).
        Dim errf As TextBox = Nothing
        ' The Try covers the marker reset, the checker's table calls and every Exist query. A
        ' failure at any of these points skips the focus, session and print steps together, so
        ' none of them runs on data from a half-finished check.
        Try
            'インジケータのクリア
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
            ' errf is reset just before the checker's clearing and building calls run. Those calls
            ' come ahead of the first Exist query, and every query reads HJERR, so the marker
            ' results depend on the rows that this order leaves in that table.
            errf = Nothing
            'その他エラーチェックテーブルのクリア（HJERR）
            sqlChk.HJERR削()
            'その他エラーチェック（WarningTBL）のクリア
            sqlChk.HJERRW削()
            'チェック用テーブルへレコードセット　(0:正常データのみの場合,1:正常データも対象)
            sqlChk.J07035CHK(0)
            'その他エラーチェック処理
            sqlChk.HJERR作(80)
            '*******************専用部分
            '理由欄のチェック
            'ワーニングエラー
            If sqlChk.Exist(1, "EJ73525", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Every query in this method passes the same first argument, table HJERR and
                ' column ERRCD. Only the error code and the 正誤 mark ('△' or '×') change from one
                ' query to the next. EJ73525 is the first check, so when it is found errf is still
                ' Nothing and J0011 always takes the focus.
                J0011MK.Text = "CHK"
                If errf Is Nothing Then
                    ' errf holds the input TextBox itself, not its marker label, so the later
                    ' Focus call lands on the field the user has to edit.
                    errf = J0011
                End If
            End If
            If sqlChk.Exist(1, "EJ73527", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0031
                End If
            End If
            ' Worked example: when only EJ73529 and EJ73571 are found, this branch sets J0051MK to
            ' "CHK" and errf to J0051. The later EJ73571 branch then sets J0051MK and J0052MK to
            ' "CHK" but leaves errf on J0051, so focus goes to the first-column box.
            If sqlChk.Exist(1, "EJ73529", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0051
                End If
            End If
            If sqlChk.Exist(1, "EJ73544", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0071
                End If
            End If
            If sqlChk.Exist(1, "EJ73546", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0091
                End If
            End If
            If sqlChk.Exist(1, "EJ73548", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0111
                End If
            End If
            If sqlChk.Exist(1, "EJ73555", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0131
                End If
            End If
            If sqlChk.Exist(1, "EJ73556", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0141
                End If
            End If
            If sqlChk.Exist(1, "EJ73557", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0161
                End If
            End If
            If sqlChk.Exist(1, "EJ73558", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0171
                End If
            End If
            ' These warnings mark the field but never set errf, so they cannot move focus.
            If sqlChk.Exist(1, "EJ73520", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' This block and the '×' block below are the only places that set J0013MK,
                ' J0023MK, J0033MK, J0043MK and J0053MK. A field marked only here is shown to the
                ' user but never receives focus.
                J0013MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73521", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73522", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73523", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73524", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If
            ' J0021MK can be set to "CHK" both here and by EJ73568 further down. Setting it twice
            ' changes nothing, because the text is the same either way.
            If sqlChk.Exist(1, "EJ73526", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73528", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73551", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73552", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73553", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73554", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73545", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73547", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If
            'エラー
            If sqlChk.Exist(1, "EJ73567", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Each error-level '△' code marks two labels: the first-column marker and its
                ' second-column partner. It offers focus to the second-column box. With EJ73525
                ' and EJ73567 both found, errf is already J0011, so J0012 gets focus only when no
                ' first-column warning fired.
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0012
                End If
            End If
            ' The J0021/J0022 pair and the J0041/J0042 pair are marked without setting errf.
            If sqlChk.Exist(1, "EJ73568", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73569", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ73569 marks J0031MK again even if EJ73527 has already set it. Which box gets
                ' focus depends only on whether EJ73527 was found first.
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0032
                End If
            End If
            If sqlChk.Exist(1, "EJ73570", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If
            If sqlChk.Exist(1, "EJ73571", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0052
                End If
            End If
            If sqlChk.Exist(1, "EJ73577", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0132
                End If
            End If
            If sqlChk.Exist(1, "EJ73578", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0142
                End If
            End If
            If sqlChk.Exist(1, "EJ73579", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0162
                End If
            End If
            If sqlChk.Exist(1, "EJ73580", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If errf Is Nothing Then
                    errf = J0172
                End If
            End If
            ' The '×' checks run after every '△' check, so an "ERR" replaces any "CHK" already on
            ' the same marker. For example, J0021MK gets "CHK" from EJ73526 or EJ73568 and then
            ' "ERR" from EJ73502. None of these checks sets errf, so an '×' finding alone never
            ' moves focus.
            If sqlChk.Exist(1, "EJ73501", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0001MK is set only by this code. If EJ73501 is absent it stays empty, whatever
                ' the other checks find.
                J0001MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73502", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73503", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' The same "CHK"-to-"ERR" override applies to other markers as well. J0022MK can
                ' change through EJ73568 then EJ73503, J0023MK through EJ73521 then EJ73504,
                ' J0042MK through EJ73570 then EJ73512, and J0043MK through EJ73523 then EJ73513.
                J0022MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73504", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73506", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73507", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73508", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73509", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73510", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73511", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0041MK can first get "CHK" from EJ73528 or EJ73570 and then "ERR" from EJ73511.
                ' Because this query runs later in the method, "ERR" is the value left on the
                ' label.
                J0041MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73512", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73513", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73515", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73516", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73517", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73518", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73519", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73530", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0081MK gets "CHK" from EJ73545 earlier and "ERR" from EJ73530 here. J0101MK
                ' follows the same pattern with EJ73547 and EJ73537.
                J0081MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73531", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73532", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73533", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73534", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73535", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73536", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73537", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73538", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73539", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73540", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73541", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73542", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73543", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73549", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0191MK and J0192MK are set only by the two '×' checks at the end. No '△' check
                ' marks them, and neither one can move focus.
                J0191MK.Text = "ERR"
            End If
            If sqlChk.Exist(1, "EJ73550", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            'エラーがあったらフォーカスセットしエラー印刷に飛ばす
            If errf IsNot Nothing Then
                ' Focus is set only when a check assigned errf. Warnings that set no field and all
                ' '×' errors leave focus where it was.
                errf.Focus()
            End If
            ' The parameter is changed before pm is stored in the session, so the print page
            ' opened next reads gikbn1 = 2.
            pm.gikbn1 = 2 '理由枠の設定(ワーニングL4)
            ' Session("Param") is overwritten on every pass that gets this far, including passes
            ' where no marker was set. Whatever a previous pass stored there is replaced.
            Session("Param") = pm
            ' The error print window is requested on every pass that reaches this line, whether or
            ' not any marker was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True means the check ran to the end, not that the entries passed. The result has to
            ' be read from the markers.
            wrtn = True
        Catch ex As Exception
            ' The exception text is shown, and wrtn stays False for the caller.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' The checker is closed on both the normal path and the error path.
            sqlChk.Close()
        End Try
        ' The caller receives False only when something inside the Try threw after Open succeeded.
        ' A failure in Open itself reaches the caller as an exception and produces no return
        ' value. True means the markers, focus, session and print request were all reached.
        Return wrtn
    End Function
    '================================================================================
    '　Sql_Select_Set
    '================================================================================
    Private Function Sql_Select_Set() As String
        ' The function name is used as the result variable. The query is built by appending text,
        ' so each added column needs its leading comma.
        Sql_Select_Set = ""
        ' The select keyword is followed by the NENDO column without a comma, so NENDO has to stay
        ' the first column. Every column appended after it must begin with a comma, or the text
        ' will not form a valid select list.
        Sql_Select_Set = "select "
        ' Every column is aliased as tb1_ followed by its own name. Keep that pattern when adding
        ' or removing columns.
        Sql_Select_Set &= " tb1.NENDO as tb1_NENDO"
        ' Aliases such as tb1_TCD let a reader of the results find each column by its prefixed
        ' name. A column dropped here disappears from the results under that alias, so any code
        ' reading that alias must change with it.
        Sql_Select_Set &= ",tb1.TCD as tb1_TCD"
        Sql_Select_Set &= ",tb1.HCD as tb1_HCD"
        Sql_Select_Set &= ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set &= ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set &= ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set &= ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set &= ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set &= ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set &= ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set &= ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set &= ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set &= ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set &= ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set &= ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set &= ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set &= ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set &= ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set &= ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set &= ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set &= ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set &= ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set &= ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set &= ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set &= ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set &= ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set &= ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set &= ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set &= ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set &= ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set &= ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set &= ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set &= ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set &= ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set &= ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set &= ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set &= ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set &= ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set &= ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set &= ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set &= ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set &= ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set &= ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set &= ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set &= ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set &= ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set &= ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set &= ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set &= ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set &= ",tb1.J0177 as tb1_J0177"
        ' The list is not in numeric order. The run from J0011 to J0177 is followed by a second
        ' run that starts again at J0001 and climbs to J0193. Insert a new column in whichever run
        ' matches its neighbours, and keep its leading comma.
        Sql_Select_Set &= ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set &= ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set &= ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set &= ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set &= ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set &= ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set &= ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set &= ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set &= ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set &= ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set &= ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set &= ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set &= ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set &= ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set &= ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set &= ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set &= ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set &= ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set &= ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set &= ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set &= ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set &= ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set &= ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set &= ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set &= ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set &= ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set &= ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set &= ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set &= ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set &= ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set &= ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set &= ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set &= ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set &= ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set &= ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set &= ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set &= ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set &= ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set &= ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set &= ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set &= ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set &= ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set &= ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set &= ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set &= ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set &= ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set &= ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set &= ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set &= ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set &= ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set &= ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set &= ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set &= ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set &= ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set &= ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set &= ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set &= ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set &= ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set &= ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set &= ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set &= ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set &= ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set &= ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set &= ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set &= ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set &= ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set &= ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set &= ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set &= ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set &= ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set &= ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set &= ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is the last column before the from clause. It is selected with the same tb1_
        ' alias pattern as the data columns.
        Sql_Select_Set &= ",tb1.UPDCHK as tb1_UPDCHK"
        ' The table alias tb1 is declared here, and every column prefix above and every condition
        ' in the where clause refers to it. Renaming the alias means changing all of those
        ' references together.
        Sql_Select_Set &= " from JISY0823 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted numbers
        ' taken from ToString. For example, TCD 13 and HCD 5 give "tb1.TCD = 13 and tb1.HCD = 5".
        Sql_Select_Set &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                & " and  tb1.HCD between 001 and 299"
        ' HCD has to both equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and fall between 001 and 299, compared as numbers, so
        ' 001 means 1. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 300 the clause reads "tb1.HCD = 300 and tb1.HCD between
        ' 001 and 299", and no row can match.
        Sql_Select_Set &= ";"
    End Function
End Class
