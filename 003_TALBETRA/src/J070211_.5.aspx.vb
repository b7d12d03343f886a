' Validates the input on this page, reports any errors, and builds the query that loads the page's
' record. Data_Check copies the page's selection fields (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv) into a ClsCheck object and clears every marker label. It then has the check
' object delete and rebuild its error rows, and looks up error codes derived from gskbn1 to set
' each marker label to "CHK" or "ERR". It focuses the first textbox with a required-input error,
' stores pm in the session and opens the error print page. Sql_Select_Set reads the same page
' fields plus gskbn1 to select rows of JISY08K7 by NENDO, TCD, HCD and KBN.
Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J070211画
    Inherits Page

    '------------------------------------------------------------------------------------------------------------------------------------>
#Region "データチェック"
    ''' <summary>
    ''' Returns False when any step inside Try throws, because the initial False is then never
    ''' replaced. It returns True once the print window has been requested, whether or not any
    ''' marker was set, so True means the check ran through to the end, not that the input has no
    ''' errors.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False

        ' Open is called here and Close is called in Finally, so once Try is entered the check
        ' object is closed on both the normal path and the exception path.
        Dim o_ChkClass As New ClsCheck
        o_ChkClass.Open()
        ' These page fields are copied before any check call. The later calls on o_ChkClass pass
        ' only gskbn1 and fixed values, so any other selection the check object uses can only come
        ' from these properties, and they must be set first.
        o_ChkClass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        o_ChkClass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        o_ChkClass.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        o_ChkClass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        o_ChkClass.gdiv = gdiv

        ' Holds the first textbox that has a required-input error. It stays Nothing when there is
        ' none, and then no focus change happens.
        Dim chkTextBox As TextBox = Nothing '<-入力項目チェック用テキスト

        Try
            'エラー表示をクリアする
            J0001MK.Text = ""
            ' Every marker is cleared first so that marks from an earlier postback do not remain.
            ' Only the checks below set text again, so a label left empty here means no matching
            ' error row was found on this run.
            J0011MK.Text = ""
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
            J0053MK.Text = ""
            J0071MK.Text = ""
            J0073MK.Text = ""
            J0081MK.Text = ""
            J0082MK.Text = ""
            J0083MK.Text = ""
            J0085MK.Text = ""
            J0086MK.Text = ""
            J0088MK.Text = ""
            J0089MK.Text = ""
            J0091MK.Text = ""
            J0093MK.Text = ""
            J0101MK.Text = ""
            J0102MK.Text = ""
            J0103MK.Text = ""
            J0105MK.Text = ""
            J0106MK.Text = ""
            J0108MK.Text = ""
            J0109MK.Text = ""
            J0111MK.Text = ""
            J0113MK.Text = ""
            J0131MK.Text = ""
            J0133MK.Text = ""
            J0141MK.Text = ""
            J0143MK.Text = ""
            J0161MK.Text = ""
            J0163MK.Text = ""
            J0171MK.Text = ""
            J0173MK.Text = ""
            J0191MK.Text = ""
            J0192MK.Text = ""
            'フォーカス移動用
            chkTextBox = Nothing
            'エラー情報 作成前に削除
            o_ChkClass.HJERR削()
            ' Both delete calls run before the create call. The Exist lookups below read HJERR, so
            ' rows left over from a previous run would otherwise turn on markers for errors that
            ' no longer apply.
            o_ChkClass.HJERRW削()
            'エラー項目セット
            o_ChkClass.J070211CHK(0, gskbn1, gskbn1 & "Z")

            'エラー情報 作成
            o_ChkClass.HJERR作(58)

            '項目チェックの変数
            Dim s_ERRCD As String = "EJ72A"
            ' Chooses the error code prefix from gskbn1, and each lookup below appends a two-digit
            ' suffix. For example, gskbn1 = "7213" gives "EJ72G", and the first required check
            ' then looks for "EJ72G25". A value not listed here keeps the "EJ72A" the variable
            ' started with, the same prefix that "7211" selects.
            Select Case gskbn1
                Case "7211"
                    s_ERRCD = "EJ72A"
                Case "7212"
                    s_ERRCD = "EJ72B"
                Case "7213"
                    s_ERRCD = "EJ72G"
                Case "7214"
                    s_ERRCD = "EJ72I"
                Case "7215"
                    s_ERRCD = "EJ72K"
                Case "7216"
                    s_ERRCD = "EJ72M"
                Case "7217"
                    s_ERRCD = "EJ72O"
                Case "7218"
                    s_ERRCD = "EJ72Q"
                Case "7219"
                    s_ERRCD = "EJ72S"
                Case "721A"
                    s_ERRCD = "EJ72U"
            End Select

            'エラー メッセージ表示
            '必須
            If o_ChkClass.Exist(1, s_ERRCD & "25", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Each Exist call passes the code, the table name HJERR, the column ERRCD and the
                ' filter 正誤 = '△', with 1 as the first argument in every call. A True result marks
                ' the label "CHK". These ten checks, suffixes 25, 27, 29, 44, 46, 48 and 55 to 58,
                ' are the only ones that also pick a focus target.
                J0011MK.Text = "CHK"
                ' The Is Nothing guard keeps only the first hit, so the order of these blocks sets
                ' focus priority. If suffixes 25 and 27 both match, J0011 gets focus and J0031
                ' does not.
                If chkTextBox Is Nothing Then chkTextBox = J0011
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "27", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If chkTextBox Is Nothing Then chkTextBox = J0031
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "29", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If chkTextBox Is Nothing Then chkTextBox = J0051
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "44", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If chkTextBox Is Nothing Then chkTextBox = J0071
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "46", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If chkTextBox Is Nothing Then chkTextBox = J0091
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "48", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If chkTextBox Is Nothing Then chkTextBox = J0111
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "55", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If chkTextBox Is Nothing Then chkTextBox = J0131
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "56", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If chkTextBox Is Nothing Then chkTextBox = J0141
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "57", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If chkTextBox Is Nothing Then chkTextBox = J0161
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "58", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If chkTextBox Is Nothing Then chkTextBox = J0171
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "20", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' From here on, the "CHK" marks set labels only and never change chkTextBox, so an
                ' error found only in these checks leaves focus unchanged.
                J0013MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "21", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "22", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "23", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "24", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "26", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0021MK, J0023MK, J0041MK, J0043MK, J0081MK and J0101MK are also targets of the
                ' '×' checks below. Because those run later, a '×' hit overwrites the "CHK" set
                ' here: a hit on suffix 02 replaces the mark from suffix 26, and the label shows
                ' "ERR".
                J0021MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "28", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "51", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "52", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "53", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "54", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "45", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "47", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If

            'エラー メッセージ表示
            '正誤チェック
            If o_ChkClass.Exist(1, s_ERRCD & "01", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' This second group uses the filter 正誤 = '×' and writes "ERR". None of these
                ' checks set chkTextBox, so input that has only "ERR" markers gets no focus
                ' change.
                J0001MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "02", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "03", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "04", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "06", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "07", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "08", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "09", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "10", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "11", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "12", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "13", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "15", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "16", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "17", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "18", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "19", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "30", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Suffix 30 targets J0081MK, which suffix 45 above may already have set to "CHK";
                ' the "ERR" written here replaces it.
                J0081MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "31", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "32", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "33", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "34", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "35", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "36", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "37", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "38", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "39", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "40", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "41", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "42", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "43", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "49", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0191MK.Text = "ERR"
            End If
            If o_ChkClass.Exist(1, s_ERRCD & "50", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            'フォーカス移動
            If chkTextBox IsNot Nothing Then chkTextBox.Focus()

            'エラー報告書を出す
            pm.gikbn1 = 2
            ' gikbn1 is set to 2 just before pm is put into the session under "Param", so whatever
            ' reads that session entry sees the value 2.
            Session("Param") = pm  '発行されたパラメータをセッションに保持する
            ' The error print window is requested on every run that reaches this point, even when
            ' no marker was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True

        Catch ex As Exception
            ' An exception from any check call or label update is shown through JMsgBox with the
            ' method name, and the function then returns False. Markers set before the failure
            ' stay on the page.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both paths, so the check object opened above is closed even when a lookup
            ' throws.
            o_ChkClass.Close()
        End Try
    End Function
#End Region

#Region "SQL文字列-Select構文"
    '----------------------------------------------
    'SELECT構文設定
    '----------------------------------------------
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        ' Each column is aliased with a "tb1_" prefix, so code reading the result must use names
        ' such as "tb1_J0011" rather than the bare column name. The key columns NENDO, TCD, HCD
        ' and KBN come first and UPDCHK comes last.
        Sql_Select_Set = "select "
        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.KBN as tb1_KBN"
        Sql_Select_Set += ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set += ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set += ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set += ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set += ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set += ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set += ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set += ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set += ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set += ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set += ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set += ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set += ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set += ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set += ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set += ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set += ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set += ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set += ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set += ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set += ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set += ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set += ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set += ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set += ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set += ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set += ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set += ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set += ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set += ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set += ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set += ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set += ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set += ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set += ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set += ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set += ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set += ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set += ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set += ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set += ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set += ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set += ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set += ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set += ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set += ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set += ",tb1.J0177 as tb1_J0177"
        Sql_Select_Set += ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set += ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set += ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set += ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set += ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set += ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set += ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set += ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set += ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set += ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set += ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set += ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set += ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set += ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set += ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set += ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set += ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set += ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set += ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set += ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set += ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set += ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set += ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set += ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set += ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set += ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set += ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set += ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set += ",tb1.J0063 as tb1_J0063"
        Sql_Select_Set += ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set += ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set += ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set += ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set += ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set += ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set += ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set += ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set += ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set += ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set += ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set += ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set += ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set += ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set += ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set += ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set += ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set += ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set += ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set += ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set += ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set += ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set += ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set += ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set += ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set += ",tb1.J0123 as tb1_J0123"
        Sql_Select_Set += ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set += ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set += ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set += ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set += ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set += ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set += ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set += ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set += ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set += ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set += ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set += ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set += ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set += ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set += ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set += ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set += ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set += ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set += ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is selected along with the data columns and is returned under the alias
        ' tb1_UPDCHK.
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"
        ' Only the one table JISY08K7 is read, under the alias tb1 that every column and the WHERE
        ' clause refer to.
        Sql_Select_Set += " from JISY08K7 as tb1"

        'WHERE
        Sql_Select_Set += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 300 and 887 " & " and " & " tb1.KBN = " & "'" & gskbn1 & "'"

        ' The WHERE clause above is built by direct concatenation. NENDO and KBN are wrapped in
        ' single quotes, while TCD and HCD are inserted without quotes and compared as numbers, so
        ' the fields' ToString output must be numeric text. HCD must also lie between 300 and 887,
        ' so a page with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 100 gets no rows even if such a record exists. With gskbn1
        ' = "7212", the clause ends with tb1.KBN = '7212'.
        Sql_Select_Set += ";"
        ' Returns the full statement ending in ";" and runs no query itself.
        Return Sql_Select_Set
    End Function

#End Region


End Class
