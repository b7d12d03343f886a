' Runs a check on the record chosen by gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, shows
' the results as CHK or ERR marks beside the page's fields, and builds a select for one JISY0822
' row. Data_Check takes ClsCheck through a fixed sequence: Open, copy the page criteria, call
' HJERR削 and HJERRW削, run J07025CHK, call HJERR作, then ask Exist about HJERR one error code at a
' time. Each Exist result is mapped by hand to one or two mark labels and, for some codes, to a
' TextBox that should take the focus. After the marks are set, the page parameters go into session
' and the error print window opens. Sql_Select_Set reads the same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ page state, so both methods rely on those values being set before they run.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class J07025画
    Inherits System.Web.UI.Page

#Region "チェック処理"
    ''' <summary>
    ''' Runs the check for gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gdiv, marks each field
    ''' label CHK (needs confirmation) or ERR (error), and opens the error print window. It returns
    ''' True whenever the run completes, whether or not anything was flagged, and False only when an
    ''' exception was caught and shown.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Setting False first means any path that leaves before the assignment near the end of Try
        ' reports failure to the caller.
        Data_Check = False
        ' CC is declared outside Try so that the Finally block can still reach it and close it.
        Dim CC As New ClsCheck
        ' Open and the criteria copies below run before Try starts. An exception from them goes
        ' straight to the caller, not to JMsgBox, and the Finally that closes CC does not cover
        ' them.
        CC.Open()
        ' The criteria are copied onto CC after Open and before any check call, because every
        ' check below runs against these values.
        CC.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        CC.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        CC.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        CC.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        CC.gdiv = gdiv
        ' Focus holds the first TextBox picked by a check that asks for focus. While it is
        ' Nothing, the next such check may claim it.
        Dim Focus As TextBox = Nothing
        Try
            ' Every mark label listed here is blanked first, so CHK or ERR from an earlier
            ' postback does not carry over into this run's marks.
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
            Focus = Nothing
            '処理ステータス
            CC.HJERR削()
            '処理ステータス
            CC.HJERRW削()
            ' Exist reads the HJERR table, so every Exist call must stay after J07025CHK and
            ' HJERR作. Moved above them, it would read whatever HJERR held before this run.
            CC.J07025CHK(0)
            CC.HJERR作(80)
            '前回確認連絡票へ返事済みかつ単価・数量に変更がある場合にチェックする。
            If CC.Exist(1, "EJ72525", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' In this first group each code marks one label and may focus the TextBox with the
                ' same number. For example, EJ72525 pairs J0011MK with J0011.
                J0011MK.Text = "CHK"
                ' Focus keeps the first field assigned in code order, not screen order. For
                ' example, if EJ72525 and EJ72567 both hit, focus goes to J0011, not J0012.
                If Focus Is Nothing Then
                    Focus = J0011
                End If
            End If
            If CC.Exist(1, "EJ72527", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0031
                End If
            End If
            If CC.Exist(1, "EJ72529", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0051
                End If
            End If
            If CC.Exist(1, "EJ72544", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0071MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0071
                End If
            End If
            If CC.Exist(1, "EJ72546", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0091MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0091
                End If
            End If
            If CC.Exist(1, "EJ72548", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0111MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0111
                End If
            End If
            If CC.Exist(1, "EJ72555", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0131
                End If
            End If
            If CC.Exist(1, "EJ72556", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0141
                End If
            End If
            If CC.Exist(1, "EJ72557", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0161
                End If
            End If
            If CC.Exist(1, "EJ72558", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0171
                End If
            End If
            ' This △ group only marks labels and never sets the focus.
            If CC.Exist(1, "EJ72520", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The codes do not follow the field numbers. EJ72520 marks J0013 while EJ72526
                ' marks J0021, so the mapping can only be read from this list, not worked out from
                ' the code.
                J0013MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72521", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0023MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72522", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0033MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72523", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0043MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72524", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0053MK.Text = "CHK"
            End If
            ' Several labels can be written by more than one check, such as J0021MK here and again
            ' under EJ72568 and EJ72502. The last write in code order decides what the label
            ' shows.
            If CC.Exist(1, "EJ72526", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72528", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72551", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0133MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72552", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0143MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72553", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0163MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72554", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0173MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72545", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0081MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72547", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0101MK.Text = "CHK"
            End If
            '未確認有のチェックをはずしたらエラー
            If CC.Exist(1, "EJ72567", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0012
                End If
            End If
            ' EJ72568 and EJ72570 mark two labels each but, unlike their neighbours, never set the
            ' focus. They behave like the no-focus group above.
            If CC.Exist(1, "EJ72568", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72569", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0032
                End If
            End If
            If CC.Exist(1, "EJ72570", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If
            If CC.Exist(1, "EJ72571", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0052
                End If
            End If
            If CC.Exist(1, "EJ72577", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0132
                End If
            End If
            If CC.Exist(1, "EJ72578", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0142
                End If
            End If
            If CC.Exist(1, "EJ72579", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0162
                End If
            End If
            If CC.Exist(1, "EJ72580", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If Focus Is Nothing Then
                    Focus = J0172
                End If
            End If
            '年度異動区分
            If CC.Exist(1, "EJ72501", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0001MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72502", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72503", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72504", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0023MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72506", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0025MK.Text = "ERR"
            End If
            ' EJ72507 and EJ72508 follow the same pattern and write labels J0026MK and J0027MK,
            ' which no '△' check writes.
            If CC.Exist(1, "EJ72507", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0026MK.Text = "ERR"
            End If
            If CC.Exist(1, "EJ72508", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0027MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72509", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0028MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72510", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0029MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72511", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72512", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72513", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72515", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0045MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72516", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0046MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72517", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0047MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72518", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0048MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72519", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0049MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72530", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' J0081MK can first get CHK from EJ72545 and then be overwritten with ERR here,
                ' which is the same overwrite rule as for J0021MK.
                J0081MK.Text = "ERR"
            End If
            If CC.Exist(1, "EJ72531", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0082MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72532", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0083MK.Text = "ERR"
            End If
            If CC.Exist(1, "EJ72533", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0085MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72534", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0086MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72535", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0088MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72536", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0089MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72537", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72538", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0102MK.Text = "ERR"
            End If
            If CC.Exist(1, "EJ72539", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0103MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72540", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0105MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72541", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0106MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72542", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0108MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72543", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0109MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72549", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' J0191MK and J0192MK are written only by these two '×' checks, so after a run
                ' they show either blank or ERR, never CHK.
                J0191MK.Text = "ERR"
            End If
            '該当年度で初めて変更した日はエラー
            If CC.Exist(1, "EJ72550", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0192MK.Text = "ERR"
            End If
            ' Focus stays Nothing when only ERR labels or non-focusing CHK labels were set, and
            ' then no field gets the focus.
            If Not Focus Is Nothing Then
                ' Calling Focus on a server control makes ASP.NET emit script that puts the
                ' browser caret in that TextBox once the page renders.
                Focus.Focus()
            End If
            ' gikbn1 is set before pm is stored in session and before the print window opens with
            ' P=ERR1. The window opens on every completed run, even when no label was flagged.
            pm.gikbn1 = 2
            ' pm goes into session only after gikbn1 is changed, so anything that later reads the
            ' Param session entry gets the updated value.
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True is assigned only after Window_Open returns. If that call throws, the Catch runs
            ' and the result stays False.
            Data_Check = True
            Exit Function
        Catch ex As Exception
            ' The exception is shown to the user instead of being rethrown, and Data_Check keeps
            ' the False set at the top.
            JMsgBox("Data_Check", ex.Message)
            Exit Function
        Finally
            ' Finally closes CC on every path, including the Exit Function in Try and the one in
            ' Catch.
            CC.Close()
        End Try
    End Function

#End Region

#Region "SQL"
#Region "Select"
    ''' <summary>
    ''' Builds the select for the JISY0822 rows matching one NENDO, TCD and HCD. The returned text
    ''' ends with ";".
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' This empty value is never seen by callers, because the Return at the end replaces the
        ' result.
        Sql_Select_Set = ""
        Dim sqlst As String = ""
        ' The first column starts with a space and each later one with a comma, so the list never
        ' gets a leading or doubled comma. A column inserted first would need its comma moved.
        sqlst = "select "
        ' Every column is exposed under a tb1_ alias, so renaming an alias changes the column name
        ' in the result set.
        sqlst += " tb1.NENDO as tb1_NENDO"
        sqlst += ",tb1.TCD as tb1_TCD"
        sqlst += ",tb1.HCD as tb1_HCD"
        ' After the three key columns, the J columns come in two runs: J0011 to J0177, then J0001
        ' to J0193 starting lower down. Code reading by alias is unaffected, but code reading by
        ' ordinal depends on this exact order.
        sqlst += ",tb1.J0011 as tb1_J0011"
        sqlst += ",tb1.J0012 as tb1_J0012"
        sqlst += ",tb1.J0015 as tb1_J0015"
        sqlst += ",tb1.J0016 as tb1_J0016"
        sqlst += ",tb1.J0017 as tb1_J0017"
        sqlst += ",tb1.J0031 as tb1_J0031"
        sqlst += ",tb1.J0032 as tb1_J0032"
        sqlst += ",tb1.J0035 as tb1_J0035"
        sqlst += ",tb1.J0036 as tb1_J0036"
        sqlst += ",tb1.J0037 as tb1_J0037"
        sqlst += ",tb1.J0051 as tb1_J0051"
        sqlst += ",tb1.J0052 as tb1_J0052"
        sqlst += ",tb1.J0055 as tb1_J0055"
        sqlst += ",tb1.J0056 as tb1_J0056"
        sqlst += ",tb1.J0057 as tb1_J0057"
        sqlst += ",tb1.J0071 as tb1_J0071"
        sqlst += ",tb1.J0072 as tb1_J0072"
        sqlst += ",tb1.J0075 as tb1_J0075"
        sqlst += ",tb1.J0076 as tb1_J0076"
        sqlst += ",tb1.J0091 as tb1_J0091"
        sqlst += ",tb1.J0092 as tb1_J0092"
        sqlst += ",tb1.J0095 as tb1_J0095"
        sqlst += ",tb1.J0096 as tb1_J0096"
        sqlst += ",tb1.J0111 as tb1_J0111"
        sqlst += ",tb1.J0112 as tb1_J0112"
        sqlst += ",tb1.J0115 as tb1_J0115"
        sqlst += ",tb1.J0116 as tb1_J0116"
        sqlst += ",tb1.J0131 as tb1_J0131"
        sqlst += ",tb1.J0132 as tb1_J0132"
        sqlst += ",tb1.J0135 as tb1_J0135"
        sqlst += ",tb1.J0136 as tb1_J0136"
        sqlst += ",tb1.J0137 as tb1_J0137"
        sqlst += ",tb1.J0141 as tb1_J0141"
        sqlst += ",tb1.J0142 as tb1_J0142"
        sqlst += ",tb1.J0145 as tb1_J0145"
        sqlst += ",tb1.J0146 as tb1_J0146"
        sqlst += ",tb1.J0147 as tb1_J0147"
        sqlst += ",tb1.J0161 as tb1_J0161"
        sqlst += ",tb1.J0162 as tb1_J0162"
        sqlst += ",tb1.J0165 as tb1_J0165"
        sqlst += ",tb1.J0166 as tb1_J0166"
        sqlst += ",tb1.J0167 as tb1_J0167"
        sqlst += ",tb1.J0171 as tb1_J0171"
        sqlst += ",tb1.J0172 as tb1_J0172"
        sqlst += ",tb1.J0175 as tb1_J0175"
        sqlst += ",tb1.J0176 as tb1_J0176"
        sqlst += ",tb1.J0177 as tb1_J0177"
        ' The second run begins here. J0001 is placed after J0177 rather than before J0011, so
        ' ordinal positions are not in field-number order.
        sqlst += ",tb1.J0001 as tb1_J0001"
        sqlst += ",tb1.J0013 as tb1_J0013"
        sqlst += ",tb1.J0018 as tb1_J0018"
        sqlst += ",tb1.J0019 as tb1_J0019"
        sqlst += ",tb1.J0021 as tb1_J0021"
        sqlst += ",tb1.J0022 as tb1_J0022"
        sqlst += ",tb1.J0023 as tb1_J0023"
        sqlst += ",tb1.J0025 as tb1_J0025"
        sqlst += ",tb1.J0026 as tb1_J0026"
        sqlst += ",tb1.J0027 as tb1_J0027"
        sqlst += ",tb1.J0028 as tb1_J0028"
        sqlst += ",tb1.J0029 as tb1_J0029"
        sqlst += ",tb1.J0033 as tb1_J0033"
        sqlst += ",tb1.J0038 as tb1_J0038"
        sqlst += ",tb1.J0039 as tb1_J0039"
        sqlst += ",tb1.J0041 as tb1_J0041"
        sqlst += ",tb1.J0042 as tb1_J0042"
        sqlst += ",tb1.J0043 as tb1_J0043"
        sqlst += ",tb1.J0045 as tb1_J0045"
        sqlst += ",tb1.J0046 as tb1_J0046"
        sqlst += ",tb1.J0047 as tb1_J0047"
        sqlst += ",tb1.J0048 as tb1_J0048"
        sqlst += ",tb1.J0049 as tb1_J0049"
        sqlst += ",tb1.J0053 as tb1_J0053"
        sqlst += ",tb1.J0058 as tb1_J0058"
        sqlst += ",tb1.J0059 as tb1_J0059"
        sqlst += ",tb1.J0061 as tb1_J0061"
        sqlst += ",tb1.J0062 as tb1_J0062"
        sqlst += ",tb1.J0073 as tb1_J0073"
        sqlst += ",tb1.J0078 as tb1_J0078"
        sqlst += ",tb1.J0079 as tb1_J0079"
        sqlst += ",tb1.J0081 as tb1_J0081"
        sqlst += ",tb1.J0082 as tb1_J0082"
        sqlst += ",tb1.J0083 as tb1_J0083"
        sqlst += ",tb1.J0085 as tb1_J0085"
        sqlst += ",tb1.J0086 as tb1_J0086"
        sqlst += ",tb1.J0088 as tb1_J0088"
        sqlst += ",tb1.J0089 as tb1_J0089"
        sqlst += ",tb1.J0093 as tb1_J0093"
        sqlst += ",tb1.J0098 as tb1_J0098"
        sqlst += ",tb1.J0099 as tb1_J0099"
        sqlst += ",tb1.J0101 as tb1_J0101"
        sqlst += ",tb1.J0102 as tb1_J0102"
        sqlst += ",tb1.J0103 as tb1_J0103"
        sqlst += ",tb1.J0105 as tb1_J0105"
        sqlst += ",tb1.J0106 as tb1_J0106"
        sqlst += ",tb1.J0108 as tb1_J0108"
        sqlst += ",tb1.J0109 as tb1_J0109"
        sqlst += ",tb1.J0113 as tb1_J0113"
        sqlst += ",tb1.J0118 as tb1_J0118"
        sqlst += ",tb1.J0119 as tb1_J0119"
        sqlst += ",tb1.J0121 as tb1_J0121"
        sqlst += ",tb1.J0122 as tb1_J0122"
        sqlst += ",tb1.J0133 as tb1_J0133"
        sqlst += ",tb1.J0138 as tb1_J0138"
        sqlst += ",tb1.J0139 as tb1_J0139"
        sqlst += ",tb1.J0143 as tb1_J0143"
        sqlst += ",tb1.J0148 as tb1_J0148"
        sqlst += ",tb1.J0149 as tb1_J0149"
        sqlst += ",tb1.J0151 as tb1_J0151"
        sqlst += ",tb1.J0152 as tb1_J0152"
        sqlst += ",tb1.J0163 as tb1_J0163"
        sqlst += ",tb1.J0168 as tb1_J0168"
        sqlst += ",tb1.J0169 as tb1_J0169"
        sqlst += ",tb1.J0173 as tb1_J0173"
        sqlst += ",tb1.J0178 as tb1_J0178"
        sqlst += ",tb1.J0179 as tb1_J0179"
        sqlst += ",tb1.J0181 as tb1_J0181"
        sqlst += ",tb1.J0182 as tb1_J0182"
        sqlst += ",tb1.J0191 as tb1_J0191"
        sqlst += ",tb1.J0192 as tb1_J0192"
        sqlst += ",tb1.J0193 as tb1_J0193"
        sqlst += ",tb1.UPDCHK as tb1_UPDCHK"
        ' Only one table is read, with no join. The tb1 alias and tb1_ prefixes therefore rename
        ' the columns and do not tell apart same-named columns from different sources.
        sqlst += " from JISY0822 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD go in as bare numbers, so both
        ' ToString results must be plain digits for the statement to parse. The between range is
        ' numeric, so leading zeros mean nothing: an HCD of 299 can match, but 300 returns no rows
        ' whatever the equality says.
        sqlst += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & " and " & _
                  " tb1.HCD between 001 and 299"
        ' Anything added after this line would follow the terminator. Extra clauses such as an
        ' order by must be appended before the semicolon.
        sqlst += ";"
        ' Return both ends the method and sets its result, so the full statement text reaches the
        ' caller.
        Return sqlst
    End Function
#End Region

#End Region

End Class
