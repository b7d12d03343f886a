' Runs the server-side data check for this page, turns its outcome into per-field markers, and
' builds the SELECT that reads records of JISY0833. Data_Check passes the page's prefecture,
' insurer, year-month, fiscal-year and gdiv values to a ClsCheck instance and clears every marker.
' It then runs the HJERR calls and J07036CHK, and queries HJERR by error code. A matching '△' row
' marks the field "CHK" and a '×' row marks it "ERR". The first warned field that has a mapped
' input gets focus, and the error print window is opened after pm is stored in the session.
' Sql_Select_Set uses the same page-level fiscal year, prefecture and insurer values to form its
' WHERE clause.
Imports TALBETRA.UtilModule        'ユーティリティモジュール
Imports System.Data             'DBﾃﾞｰﾀ操作用
Imports System.Data.SqlClient   'SQLServer用
Imports TALBETRA.Constants         '共通定数モジュール
Imports System.Web.UI.WebControls

Partial Public Class J07036画
    Inherits System.Web.UI.Page

#Region "チェック処理"

    '-----------------------------------------------------------------
    'データチェック保険者
    'Ret:True=エラー
    '-----------------------------------------------------------------
    Private Function Data_Check() As Boolean
        ' The result stays False unless the Try block runs to its Return, so an exception caught
        ' below makes the function report False.
        Data_Check = False

        ' The checker receives the page's key values before any check call, because J07036CHK and
        ' the HJERR queries below run after this setup; Open comes first and the Finally block
        ' pairs it with Close.
        Dim dCheck As ClsCheck = New ClsCheck
        dCheck.Open()
        dCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        dCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        dCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        dCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        dCheck.gdiv = gdiv

        ' Holds the first input control tied to a warning. Only the warning blocks that name an
        ' input fill it, and each one tests for Nothing, so the earliest match in test order is
        ' kept.
        Dim ctrl As TextBox = Nothing

        Try
            '-------------------------------------------------------------------------------
            '項目クリア
            '-------------------------------------------------------------------------------
            J0001MK.Text = ""
            ' Every marker is blanked first, so a mark left from an earlier postback does not
            ' survive when the current run finds no matching HJERR row for that field.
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

            ' ctrl is already Nothing from its declaration; resetting it here keeps the
            ' first-match rule intact just before the tests begin.
            ctrl = Nothing
            '-------------------------------------------------------------------------------
            ''「エラー（□）」書き込み
            '------------------------------------------------------------------------------
            dCheck.HJERR削()
            ' Order matters here: these two calls, then J07036CHK(0), then HJERR作(80), all run
            ' before any Exist query reads HJERR.
            dCheck.HJERRW削()  'V74追加

            '-------------------------------------------------------------------------------
            'データチェック　
            '
            'Ret=0-2:NGエラー(-1:エラー、2:警告)
            'Ret=1:正常
            '引数:再チェック
            '     1=する
            '     0=しない
            '-------------------------------------------------------------------------------
            dCheck.J07036CHK(0)
            ' Every Exist test below depends on J07036CHK and this HJERR作 call with 80 having run
            ' first.
            dCheck.HJERR作(80)

            ' Each warning block asks Exist about one error code in HJERR.ERRCD, restricted to
            ' rows with 正誤 = '△'. On True it marks the field "CHK" and, if no control has been
            ' chosen yet, records that field's input for focus.
            If dCheck.Exist(1, "EJ73625", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0011
                End If
            End If

            ' If both EJ73627 and EJ73669 match, focus goes to J0031 and not J0032, because this
            ' code is tested first.
            If dCheck.Exist(1, "EJ73627", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0031
                End If
            End If

            If dCheck.Exist(1, "EJ73629", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0051
                End If
            End If

            If dCheck.Exist(1, "EJ73644", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0071
                End If
            End If

            If dCheck.Exist(1, "EJ73646", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0091
                End If
            End If

            If dCheck.Exist(1, "EJ73648", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0111
                End If
            End If

            If dCheck.Exist(1, "EJ73655", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0131
                End If
            End If

            If dCheck.Exist(1, "EJ73656", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0141
                End If
            End If

            If dCheck.Exist(1, "EJ73657", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0161
                End If
            End If

            If dCheck.Exist(1, "EJ73658", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0171
                End If
            End If

            ' From here through EJ73647 the warning blocks only set a marker and never choose
            ' focus. A warning on J0013 alone therefore leaves ctrl as Nothing, and no control
            ' gets focus.
            If dCheck.Exist(1, "EJ73620", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73621", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73622", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73623", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73624", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73626", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73628", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73651", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73652", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73653", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73654", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73645", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73647", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If

            ' Paired codes mark two adjacent markers at once. EJ73667 sets J0011MK and J0012MK,
            ' but if EJ73627 already matched, ctrl stays J0031 because that code was tested
            ' earlier.
            If dCheck.Exist(1, "EJ73667", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0012
                End If
            End If

            ' EJ73668 marks its pair without picking focus, like the single-marker blocks above.
            If dCheck.Exist(1, "EJ73668", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73669", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0032
                End If
            End If

            ' EJ73670 also marks J0041MK, which EJ73628 may already have set to "CHK"; repeating
            ' the value is harmless.
            If dCheck.Exist(1, "EJ73670", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If

            If dCheck.Exist(1, "EJ73671", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0052
                End If
            End If

            If dCheck.Exist(1, "EJ73677", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0132
                End If
            End If

            If dCheck.Exist(1, "EJ73678", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0142
                End If
            End If

            If dCheck.Exist(1, "EJ73679", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0162
                End If
            End If

            If dCheck.Exist(1, "EJ73680", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0172
                End If
            End If

            'NG項目セット(1=しない)
            If dCheck.Exist(1, "EJ73601", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0001MK.Text = "ERR"
            End If

            ' The '×' tests run after every '△' test, so they overwrite. If EJ73626 marked J0021MK
            ' "CHK" and EJ73602 also matches, the marker ends as "ERR". None of these tests touch
            ' ctrl, so an error alone moves no focus.
            If dCheck.Exist(1, "EJ73602", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73603", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73604", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73606", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73607", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73608", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73609", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73610", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73611", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73612", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73613", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73615", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73616", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73617", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73618", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73619", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If

            ' J0081MK can hold "CHK" from EJ73645; a match on EJ73630 replaces it with "ERR".
            If dCheck.Exist(1, "EJ73630", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73631", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73632", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73633", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73634", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73635", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73636", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73637", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73638", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73639", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73640", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73641", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73642", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73643", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If

            ' J0191MK and J0192MK are set only by these two '×' codes, so they never show "CHK".
            If dCheck.Exist(1, "EJ73649", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0191MK.Text = "ERR"
            End If

            If dCheck.Exist(1, "EJ73650", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            ' At most one control receives focus, the first one recorded above. Calling Focus on a
            ' server TextBox makes ASP.NET place the cursor there when the page renders.
            If ctrl IsNot Nothing Then
                ctrl.Focus()
            End If


            ' gikbn1 is set to 2 and pm is stored under Session("Param") before JPRINT.aspx is
            ' opened with P=ERR1, so the session already holds pm when that page is requested.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reaching this line returns True whether or not any marker was set, and the error
            ' print window has been opened on every pass that gets this far.
            Return True

        Catch ex As Exception
            ' Any exception from the checker or the Exist queries is shown through JMsgBox with
            ' the method name, and the function then returns the False set at the top.
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on both the normal path and the exception path; Open was called before
            ' the Try began.
            dCheck.Close()
        End Try

    End Function

#End Region

#Region "データ取得処理"
    '-----------------------------------------------------------------
    'SELECT文設定
    '-----------------------------------------------------------------
    Private Function Sql_Select_Set() As String
        ' Builds the query text by string concatenation. Each column is aliased with a tb1_
        ' prefix, so code that reads the result by name must use names such as tb1_J0011 rather
        ' than the bare column names.
        Dim ret As String = ""

        ret = "select "
        ret += " tb1.NENDO as tb1_NENDO"
        ret += ",tb1.TCD as tb1_TCD"
        ret += ",tb1.HCD as tb1_HCD"
        ret += ",tb1.J0011 as tb1_J0011"
        ret += ",tb1.J0012 as tb1_J0012"
        ret += ",tb1.J0015 as tb1_J0015"
        ret += ",tb1.J0016 as tb1_J0016"
        ret += ",tb1.J0017 as tb1_J0017"
        ret += ",tb1.J0031 as tb1_J0031"
        ret += ",tb1.J0032 as tb1_J0032"
        ret += ",tb1.J0035 as tb1_J0035"
        ret += ",tb1.J0036 as tb1_J0036"
        ret += ",tb1.J0037 as tb1_J0037"
        ret += ",tb1.J0051 as tb1_J0051"
        ret += ",tb1.J0052 as tb1_J0052"
        ret += ",tb1.J0055 as tb1_J0055"
        ret += ",tb1.J0056 as tb1_J0056"
        ret += ",tb1.J0057 as tb1_J0057"
        ret += ",tb1.J0071 as tb1_J0071"
        ret += ",tb1.J0072 as tb1_J0072"
        ret += ",tb1.J0075 as tb1_J0075"
        ret += ",tb1.J0076 as tb1_J0076"
        ret += ",tb1.J0091 as tb1_J0091"
        ret += ",tb1.J0092 as tb1_J0092"
        ret += ",tb1.J0095 as tb1_J0095"
        ret += ",tb1.J0096 as tb1_J0096"
        ret += ",tb1.J0111 as tb1_J0111"
        ret += ",tb1.J0112 as tb1_J0112"
        ret += ",tb1.J0115 as tb1_J0115"
        ret += ",tb1.J0116 as tb1_J0116"
        ret += ",tb1.J0131 as tb1_J0131"
        ret += ",tb1.J0132 as tb1_J0132"
        ret += ",tb1.J0135 as tb1_J0135"
        ret += ",tb1.J0136 as tb1_J0136"
        ret += ",tb1.J0137 as tb1_J0137"
        ret += ",tb1.J0141 as tb1_J0141"
        ret += ",tb1.J0142 as tb1_J0142"
        ret += ",tb1.J0145 as tb1_J0145"
        ret += ",tb1.J0146 as tb1_J0146"
        ret += ",tb1.J0147 as tb1_J0147"
        ret += ",tb1.J0161 as tb1_J0161"
        ret += ",tb1.J0162 as tb1_J0162"
        ret += ",tb1.J0165 as tb1_J0165"
        ret += ",tb1.J0166 as tb1_J0166"
        ret += ",tb1.J0167 as tb1_J0167"
        ret += ",tb1.J0171 as tb1_J0171"
        ret += ",tb1.J0172 as tb1_J0172"
        ret += ",tb1.J0175 as tb1_J0175"
        ret += ",tb1.J0176 as tb1_J0176"
        ret += ",tb1.J0177 as tb1_J0177"
        ret += ",tb1.J0001 as tb1_J0001"
        ret += ",tb1.J0013 as tb1_J0013"
        ret += ",tb1.J0018 as tb1_J0018"
        ret += ",tb1.J0019 as tb1_J0019"
        ret += ",tb1.J0021 as tb1_J0021"
        ret += ",tb1.J0022 as tb1_J0022"
        ret += ",tb1.J0023 as tb1_J0023"
        ret += ",tb1.J0025 as tb1_J0025"
        ret += ",tb1.J0026 as tb1_J0026"
        ret += ",tb1.J0027 as tb1_J0027"
        ret += ",tb1.J0028 as tb1_J0028"
        ret += ",tb1.J0029 as tb1_J0029"
        ret += ",tb1.J0033 as tb1_J0033"
        ret += ",tb1.J0038 as tb1_J0038"
        ret += ",tb1.J0039 as tb1_J0039"
        ret += ",tb1.J0041 as tb1_J0041"
        ret += ",tb1.J0042 as tb1_J0042"
        ret += ",tb1.J0043 as tb1_J0043"
        ret += ",tb1.J0045 as tb1_J0045"
        ret += ",tb1.J0046 as tb1_J0046"
        ret += ",tb1.J0047 as tb1_J0047"
        ret += ",tb1.J0048 as tb1_J0048"
        ret += ",tb1.J0049 as tb1_J0049"
        ret += ",tb1.J0053 as tb1_J0053"
        ret += ",tb1.J0058 as tb1_J0058"
        ret += ",tb1.J0059 as tb1_J0059"
        ret += ",tb1.J0061 as tb1_J0061"
        ret += ",tb1.J0062 as tb1_J0062"
        ret += ",tb1.J0073 as tb1_J0073"
        ret += ",tb1.J0078 as tb1_J0078"
        ret += ",tb1.J0079 as tb1_J0079"
        ret += ",tb1.J0081 as tb1_J0081"
        ret += ",tb1.J0082 as tb1_J0082"
        ret += ",tb1.J0083 as tb1_J0083"
        ret += ",tb1.J0085 as tb1_J0085"
        ret += ",tb1.J0086 as tb1_J0086"
        ret += ",tb1.J0088 as tb1_J0088"
        ret += ",tb1.J0089 as tb1_J0089"
        ret += ",tb1.J0093 as tb1_J0093"
        ret += ",tb1.J0098 as tb1_J0098"
        ret += ",tb1.J0099 as tb1_J0099"
        ret += ",tb1.J0101 as tb1_J0101"
        ret += ",tb1.J0102 as tb1_J0102"
        ret += ",tb1.J0103 as tb1_J0103"
        ret += ",tb1.J0105 as tb1_J0105"
        ret += ",tb1.J0106 as tb1_J0106"
        ret += ",tb1.J0108 as tb1_J0108"
        ret += ",tb1.J0109 as tb1_J0109"
        ret += ",tb1.J0113 as tb1_J0113"
        ret += ",tb1.J0118 as tb1_J0118"
        ret += ",tb1.J0119 as tb1_J0119"
        ret += ",tb1.J0121 as tb1_J0121"
        ret += ",tb1.J0122 as tb1_J0122"
        ret += ",tb1.J0133 as tb1_J0133"
        ret += ",tb1.J0138 as tb1_J0138"
        ret += ",tb1.J0139 as tb1_J0139"
        ret += ",tb1.J0143 as tb1_J0143"
        ret += ",tb1.J0148 as tb1_J0148"
        ret += ",tb1.J0149 as tb1_J0149"
        ret += ",tb1.J0151 as tb1_J0151"
        ret += ",tb1.J0152 as tb1_J0152"
        ret += ",tb1.J0163 as tb1_J0163"
        ret += ",tb1.J0168 as tb1_J0168"
        ret += ",tb1.J0169 as tb1_J0169"
        ret += ",tb1.J0173 as tb1_J0173"
        ret += ",tb1.J0178 as tb1_J0178"
        ret += ",tb1.J0179 as tb1_J0179"
        ret += ",tb1.J0181 as tb1_J0181"
        ret += ",tb1.J0182 as tb1_J0182"
        ret += ",tb1.J0191 as tb1_J0191"
        ret += ",tb1.J0192 as tb1_J0192"
        ret += ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is selected along with the data columns and comes back as tb1_UPDCHK.
        ret += ",tb1.UPDCHK as tb1_UPDCHK"


        ' All columns come from the single table JISY0833 under the alias tb1; there is no join.
        ret += " from JISY0833 as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are inserted unquoted as
        ' numbers. HCD must equal the insurer number and also lie between 001 and 299, which SQL
        ' reads as 1 and 299. For insurer 300 the range fails and no rows return; for 45 any rows
        ' for that year, prefecture and insurer come back.
        ret += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD between 001 and 299"

        ' A semicolon closes the single statement held in the returned string.
        ret += ";"

        ' The same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values that Data_Check passes to the
        ' checker decide which records this query selects.
        Return ret
    End Function

#End Region

End Class
