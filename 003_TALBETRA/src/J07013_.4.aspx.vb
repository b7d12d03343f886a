Imports System.Web.UI.WebControls

Partial Public Class J07013画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs the full check for the current keys and shows the result on screen. It returns True
    ''' once the markers are set and the print page is opened, and False only when an exception was
    ''' caught and shown with JMsgBox.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Stays False unless the Return True at the end of the Try is reached; the Exit Function
        ' in the Catch returns this value.
        Data_Check = False

        ' A new ClsCheck is made and opened on every call. Once the Try is entered, the Finally
        ' block closes it on success and on failure alike.
        Dim sqlClass As New ClsCheck

        'データアクセス開始
        sqlClass.Open()
        ' The check object gets the same gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gdiv
        ' values that Page_Load copied from Session("Param"). Its checks therefore run against the
        ' keys of the record on screen.
        sqlClass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sqlClass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        sqlClass.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        sqlClass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        sqlClass.gdiv = gdiv

        ' Holds the input box that the first matching △ block selects. Later blocks only assign it
        ' while it is still Nothing, so the earliest matching block in the order below wins. It
        ' stays Nothing when no △ code is found.
        Dim FocusMaster As TextBox = Nothing

        ' Everything from clearing the markers to opening the print page is inside the Try. Any
        ' failure, including one raised by ClsCheck, therefore ends in JMsgBox and a False result.
        Try

            '===PG独自==='
            J0001MK.Text = ""
            ' All marker labels are blanked first, so marks from an earlier check on this page do
            ' not survive once their error codes are gone. Only the checks below put text back.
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


            '===PG独自==='
            FocusMaster = Nothing

            'ＥＲＲ削除
            Call sqlClass.HJERR削()
            'ワーク削除
            Call sqlClass.HJERRW削()

            '複数チェック／名称マスタ    + 0000 + 0196 = ８０バイト 
            Call sqlClass.J07013CHK(0)
            ' The two delete calls come before J07013CHK and HJERR作, so the HJERR lookups below
            ' are not answered by rows left from an earlier run. The arguments 0 and 80 are passed
            ' as they stand.
            Call sqlClass.HJERR作(80)


            '該当データチェック１
            '===PG独自==='
            If sqlClass.Exist(1, "EJ71325", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' First △ group: each code sets one CHK marker and, if no box has been chosen yet,
                ' makes the input box next to it the focus target. With several hits the cursor
                ' goes to the box of the earliest block; for example, EJ71327 and EJ71355 both
                ' present gives J0031.
                J0011MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0011
            End If
            If sqlClass.Exist(1, "EJ71327", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0031
            End If
            If sqlClass.Exist(1, "EJ71329", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0051
            End If
            If sqlClass.Exist(1, "EJ71344", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0071MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0071
            End If
            If sqlClass.Exist(1, "EJ71346", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0091MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0091
            End If
            If sqlClass.Exist(1, "EJ71348", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0111MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0111
            End If
            If sqlClass.Exist(1, "EJ71355", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0131
            End If
            If sqlClass.Exist(1, "EJ71356", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0141
            End If
            If sqlClass.Exist(1, "EJ71357", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0161
            End If
            If sqlClass.Exist(1, "EJ71358", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0171
            End If
            ' Second △ group: these codes only set markers and never change FocusMaster, so a hit
            ' here alone leaves the cursor where Page_Load put it.
            If sqlClass.Exist(1, "EJ71320", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0013MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71321", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0023MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71322", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0033MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71323", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0043MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71324", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0053MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71326", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71328", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71351", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0133MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71352", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0143MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71353", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0163MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71354", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0173MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71345", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0081MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71347", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0101MK.Text = "CHK"
            End If

            ' Paired △ codes mark two boxes and aim focus at the second one. Because they run
            ' after the first group, a hit on both EJ71325 and EJ71367 marks J0011MK and J0012MK
            ' but leaves focus on J0011.
            If sqlClass.Exist(1, "EJ71367", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0012
            End If
            ' EJ71368 and EJ71370 mark their pairs like the neighbouring blocks but, like the
            ' second group, leave FocusMaster untouched.
            If sqlClass.Exist(1, "EJ71368", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71369", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0032
            End If
            If sqlClass.Exist(1, "EJ71370", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If
            If sqlClass.Exist(1, "EJ71371", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0052
            End If
            If sqlClass.Exist(1, "EJ71377", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0132
            End If
            If sqlClass.Exist(1, "EJ71378", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0142
            End If
            If sqlClass.Exist(1, "EJ71379", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0162
            End If
            If sqlClass.Exist(1, "EJ71380", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If FocusMaster Is Nothing Then FocusMaster = J0172
            End If

            '該当データチェック２
            If sqlClass.Exist(1, "EJ71301", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' × codes write ERR after all △ codes have run, so ERR replaces CHK on a shared
                ' marker. For example, J0021MK is set to CHK by EJ71326 or EJ71368 and ends as ERR
                ' when EJ71302 is also present. None of these blocks sets FocusMaster.
                J0001MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71302", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71303", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71304", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0023MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71306", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0025MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71307", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0026MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71308", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0027MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71309", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0028MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71310", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0029MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71311", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' J0041MK can be set by EJ71328, EJ71370 and EJ71311. Only EJ71311 makes it ERR,
                ' and that value wins because it is written last.
                J0041MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71312", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71313", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71315", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0045MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71316", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0046MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71317", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0047MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71318", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0048MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71319", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0049MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71330", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0081MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71331", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0082MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71332", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0083MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71333", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0085MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71334", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0086MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71335", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0088MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71336", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0089MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71337", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71338", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0102MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71339", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0103MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71340", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0105MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71341", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0106MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71342", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0108MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71343", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0109MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71349", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' J0191MK and J0192MK are only ever set by × codes, so they show either ERR or the
                ' blank left by the clearing step.
                J0191MK.Text = "ERR"
            End If
            If sqlClass.Exist(1, "EJ71350", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0192MK.Text = "ERR"
            End If

            '該当データの場所へフォーカス設定
            If FocusMaster IsNot Nothing Then FocusMaster.Focus()


            '該当データあり
            pm.gikbn1 = 2
            ' gikbn1 on pm is set to 2 and pm is stored back into Session("Param") before the
            ' print window opens, so the next page that reads that key sees 2. The page-level
            ' gikbn1 copied in Page_Load keeps its old value.
            Session("Param") = pm

            '印刷画面へ遷移
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reached on every run without an exception, whether or not any marker was set. A True
            ' result alone does not show whether errors were found.
            Return True

        Catch ex As Exception
            ' Shows the method name and the exception text through JMsgBox.
            Call JMsgBox("Data_Check", ex.Message)
            ' Exit Function returns the False set at the top, and the Finally still closes
            ' sqlClass.
            Exit Function
        Finally
            ' Runs after both Return True and Exit Function.
            sqlClass.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds the SELECT for one JISY092 row of the current gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
    ''' Both Data_Set forms run this text and pass the resulting reader to Gamen_Set.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""

        Dim SelectSQL As String = ""

        ' The statement is built by appending one column at a time, so each added column must
        ' start with a comma, as every line after the first does.
        SelectSQL = "select "

        ' Each column comes out under tb1_ plus its own name, for example J0011 as tb1_J0011. A
        ' column added or renamed here must keep that alias pattern for code that reads the reader
        ' by name.
        SelectSQL = SelectSQL & " tb1.NENDO as tb1_NENDO"           '年度
        SelectSQL = SelectSQL & ",tb1.TCD as tb1_TCD"               '都道府県番号
        SelectSQL = SelectSQL & ",tb1.HCD as tb1_HCD"               '法人番号
        SelectSQL = SelectSQL & ",tb1.J0011 as tb1_J0011"           'J0011：研修員数（年間延べ人員-全科目）（外国人）
        SelectSQL = SelectSQL & ",tb1.J0012 as tb1_J0012"           'J0012：研修員数（年間延べ人員-全科目）（日本人）
        SelectSQL = SelectSQL & ",tb1.J0015 as tb1_J0015"           'J0015：（１）指導員（手話通訳者を除く）（常勤職員【介護福祉士】）
        SelectSQL = SelectSQL & ",tb1.J0016 as tb1_J0016"           'J0016：（１）指導員（手話通訳者を除く）（常勤職員【その他】）
        SelectSQL = SelectSQL & ",tb1.J0017 as tb1_J0017"           'J0017：（１）指導員（手話通訳者を除く）（非常勤職員）
        SelectSQL = SelectSQL & ",tb1.J0031 as tb1_J0031"           'J0031：（４）手話通訳者（常勤職員）
        SelectSQL = SelectSQL & ",tb1.J0032 as tb1_J0032"           'J0032：（４）手話通訳者（非常勤職員）
        SelectSQL = SelectSQL & ",tb1.J0035 as tb1_J0035"           'J0035：（５）指導員（手話通訳者を除く）、手話通訳者（常勤職員）（Ａ）のうち、強度行動障害支援者養成研修修了者
        SelectSQL = SelectSQL & ",tb1.J0036 as tb1_J0036"           'J0036：（５）指導員（手話通訳者を除く）、手話通訳者（常勤職員）（Ｂ）のうち、強度行動障害支援者養成研修修了者
        SelectSQL = SelectSQL & ",tb1.J0037 as tb1_J0037"           'J0037：（５）指導員（手話通訳者を除く）（非常勤職員）のうち、強度行動障害支援者養成研修修了者
        SelectSQL = SelectSQL & ",tb1.J0051 as tb1_J0051"           'J0051：（６）使用する視聴覚・コンピュータ設備の有無（有）
        SelectSQL = SelectSQL & ",tb1.J0052 as tb1_J0052"           'J0052：（６）使用する視聴覚・コンピュータ設備の有無（無）
        SelectSQL = SelectSQL & ",tb1.J0055 as tb1_J0055"           'J0055：（７）居住室数及び定員（１人部屋（室数））
        SelectSQL = SelectSQL & ",tb1.J0056 as tb1_J0056"           'J0056：（７）居住室数及び定員（２人部屋（室数））
        SelectSQL = SelectSQL & ",tb1.J0057 as tb1_J0057"           'J0057：（７）居住室数及び定員（３人部屋以上（室数））
        SelectSQL = SelectSQL & ",tb1.J0071 as tb1_J0071"           'J0071：（１２）所長（施設長）及び事務長が兼務の有無（有）
        SelectSQL = SelectSQL & ",tb1.J0072 as tb1_J0072"           'J0072：（１２）所長（施設長）及び事務長が兼務の有無（無）
        SelectSQL = SelectSQL & ",tb1.J0075 as tb1_J0075"           'J0075：（１３）防火管理者（防火管理者）
        SelectSQL = SelectSQL & ",tb1.J0076 as tb1_J0076"           'J0076：（１３）防火管理者（防火管理者以外）
        SelectSQL = SelectSQL & ",tb1.J0091 as tb1_J0091"           'J0091：（１５）看護師が雇用されている場合、看護師が就業している場所である事業所（施設内）
        SelectSQL = SelectSQL & ",tb1.J0092 as tb1_J0092"           'J0092：（１５）看護師が雇用されている場合、看護師が就業している場所である事業所（施設外）
        SelectSQL = SelectSQL & ",tb1.J0095 as tb1_J0095"           'J0095：（１６）栄養士（常勤職員）
        SelectSQL = SelectSQL & ",tb1.J0096 as tb1_J0096"           'J0096：（１６）栄養士（非常勤職員）
        SelectSQL = SelectSQL & ",tb1.J0111 as tb1_J0111"           'J0111：（１８）調理員（常勤職員）
        SelectSQL = SelectSQL & ",tb1.J0112 as tb1_J0112"           'J0112：（１８）調理員（非常勤職員）
        SelectSQL = SelectSQL & ",tb1.J0115 as tb1_J0115"           'J0115：（１９）調理員が委託されている場合、委託先の事業所名
        SelectSQL = SelectSQL & ",tb1.J0116 as tb1_J0116"           'J0116：（１９）調理員が委託されている場合、委託されている職員数
        SelectSQL = SelectSQL & ",tb1.J0131 as tb1_J0131"           'J0131：（２２）（１）この養成施設の指導員資格を持つ常勤の指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0132 as tb1_J0132"           'J0132：（２２）（１）この養成施設の指導員資格を持つ常勤の指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0135 as tb1_J0135"           'J0135：（２３）（１）この養成施設の指導員資格を持つ兼務の指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0136 as tb1_J0136"           'J0136：（２３）（１）この養成施設の指導員資格を持つ兼務の指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0137 as tb1_J0137"           'J0137：（２３）（１）この養成施設の指導員資格を持つ兼務の指導員数（その他）
        SelectSQL = SelectSQL & ",tb1.J0141 as tb1_J0141"           'J0141：（２３）（１）の内で、この養成施設ともう一つの施設の両方の従事者を兼務する指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0142 as tb1_J0142"           'J0142：（２３）（１）の内で、この養成施設ともう一つの施設の両方の従事者を兼務する指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0145 as tb1_J0145"           'J0145：（２３）（１）の内で、他の施設から派遣されている指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0146 as tb1_J0146"           'J0146：（２３）（１）の内で、他の施設から派遣されている指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0147 as tb1_J0147"           'J0147：（２３）（１）の内で、他の施設から派遣されている指導員数（その他）
        SelectSQL = SelectSQL & ",tb1.J0161 as tb1_J0161"           'J0161：（２４）（２）この養成施設の指導員資格を持つ常勤の指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0162 as tb1_J0162"           'J0162：（２４）（２）この養成施設の指導員資格を持つ常勤の指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0165 as tb1_J0165"           'J0165：（２５）（２）この養成施設の指導員資格を持つ兼務の指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0166 as tb1_J0166"           'J0166：（２５）（２）この養成施設の指導員資格を持つ兼務の指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0167 as tb1_J0167"           'J0167：（２５）（２）この養成施設の指導員資格を持つ兼務の指導員数（その他）
        SelectSQL = SelectSQL & ",tb1.J0171 as tb1_J0171"           'J0171：（２６）（２）の内で、この養成施設ともう一つの施設の両方の従事者を兼務する指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0172 as tb1_J0172"           'J0172：（２６）（２）の内で、この養成施設ともう一つの施設の両方の従事者を兼務する指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0175 as tb1_J0175"           'J0175：（２７）（２）の内で、他の施設から派遣されている指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0176 as tb1_J0176"           'J0176：（２７）（２）の内で、他の施設から派遣されている指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0177 as tb1_J0177"           'J0177：（２７）（２）の内で、他の施設から派遣されている指導員数（その他）
        SelectSQL = SelectSQL & ",tb1.J0001 as tb1_J0001"           'J0001：研修員数（年間延べ人員-全科目）（全体）
        SelectSQL = SelectSQL & ",tb1.J0013 as tb1_J0013"           'J0013：（１）指導員（手話通訳者を除く）（常勤換算後の人数）
        SelectSQL = SelectSQL & ",tb1.J0018 as tb1_J0018"           'J0018：（１）指導員（手話通訳者を除く）（兼務１の人数）
        SelectSQL = SelectSQL & ",tb1.J0019 as tb1_J0019"           'J0019：（１）指導員（手話通訳者を除く）（兼務２の人数）
        SelectSQL = SelectSQL & ",tb1.J0021 as tb1_J0021"           'J0021：（２）嘱託医（人数）
        SelectSQL = SelectSQL & ",tb1.J0022 as tb1_J0022"           'J0022：（２）嘱託医（常勤換算後の人数）
        SelectSQL = SelectSQL & ",tb1.J0023 as tb1_J0023"           'J0023：（２）嘱託医（兼務１の人数）
        SelectSQL = SelectSQL & ",tb1.J0025 as tb1_J0025"           'J0025：（３）看護職員（常勤換算後の人数）
        SelectSQL = SelectSQL & ",tb1.J0026 as tb1_J0026"           'J0026：（３）看護職員（兼務１の人数）
        SelectSQL = SelectSQL & ",tb1.J0027 as tb1_J0027"           'J0027：（３）看護職員（兼務２の人数）
        SelectSQL = SelectSQL & ",tb1.J0028 as tb1_J0028"           'J0028：（３）看護職員（兼務１内数の人数）
        SelectSQL = SelectSQL & ",tb1.J0029 as tb1_J0029"           'J0029：（３）看護職員（兼務２内数の人数）
        SelectSQL = SelectSQL & ",tb1.J0033 as tb1_J0033"           'J0033：（４）手話通訳者（常勤換算後の人数）
        SelectSQL = SelectSQL & ",tb1.J0038 as tb1_J0038"           'J0038：（５）指導員（手話通訳者を除く）、手話通訳者（常勤職員）（Ａ）（兼務１の人数）
        SelectSQL = SelectSQL & ",tb1.J0039 as tb1_J0039"           'J0039：（５）指導員（手話通訳者を除く）、手話通訳者（常勤職員）（Ｂ）（兼務１の人数）
        SelectSQL = SelectSQL & ",tb1.J0041 as tb1_J0041"           'J0041：（６）主として使用する視聴覚・コンピュータ等（使用する視聴覚・コンピュータ設備の有無の「有」の場合）（冊子・OHPを含む）
        SelectSQL = SelectSQL & ",tb1.J0042 as tb1_J0042"           'J0042：（６）主として使用する視聴覚・コンピュータ等（使用する視聴覚・コンピュータ設備の有無の「有」の場合）（その他）
        SelectSQL = SelectSQL & ",tb1.J0043 as tb1_J0043"           'J0043：（６）主として使用する視聴覚・コンピュータ等（使用する視聴覚・コンピュータ設備の有無の「有」の場合）（冊子・OHPを含む）（主として視覚障害者に配慮されているものの活用）
        SelectSQL = SelectSQL & ",tb1.J0045 as tb1_J0045"           'J0045：（７）居住室数及び定員（１人部屋（定員））
        SelectSQL = SelectSQL & ",tb1.J0046 as tb1_J0046"           'J0046：（７）居住室数及び定員（２人部屋（定員））
        SelectSQL = SelectSQL & ",tb1.J0047 as tb1_J0047"           'J0047：（７）居住室数及び定員（３人部屋以上（定員））
        SelectSQL = SelectSQL & ",tb1.J0048 as tb1_J0048"           'J0048：（７）居住室数及び定員（治療棟（人数））
        SelectSQL = SelectSQL & ",tb1.J0049 as tb1_J0049"           'J0049：（７）居住室数及び定員（治療棟（室数））
        SelectSQL = SelectSQL & ",tb1.J0053 as tb1_J0053"           'J0053：（１２）所長（施設長）及び事務長が兼務の有無（所長（施設長）及び事務長が兼務の有りの場合）
        SelectSQL = SelectSQL & ",tb1.J0058 as tb1_J0058"           'J0058：（８）職員数（常勤）（施設長)
        SelectSQL = SelectSQL & ",tb1.J0059 as tb1_J0059"           'J0059：（８）職員数（常勤）（所長（施設長)及び事務長が兼務の有りの場合)
        SelectSQL = SelectSQL & ",tb1.J0061 as tb1_J0061"           'J0061：（９）職員数（非常勤）（事務員）
        SelectSQL = SelectSQL & ",tb1.J0062 as tb1_J0062"           'J0062：（９）職員数（非常勤）（その他）
        SelectSQL = SelectSQL & ",tb1.J0073 as tb1_J0073"           'J0073：（１３）以下「所長（施設長）及び事務長が兼務している場合に所長（施設長）が防火管理者の場合」いずれかの方について記載（上記の兼務の有の方）（防火管理者）
        SelectSQL = SelectSQL & ",tb1.J0078 as tb1_J0078"           'J0078：（１４）医療的ケアを実施するために必要な知識や技術等を有すること（該当する）（防火管理者）
        SelectSQL = SelectSQL & ",tb1.J0079 as tb1_J0079"           'J0079：（１４）医療的ケアを実施するために必要な知識や技術等を有すること（該当する）（防火管理者以外）
        SelectSQL = SelectSQL & ",tb1.J0081 as tb1_J0081"           'J0081：（１５）看護師が雇用されている場合、看護師が就業している場所である事業所（施設内）（常勤職員）
        SelectSQL = SelectSQL & ",tb1.J0082 as tb1_J0082"           'J0082：（１５）看護師が雇用されている場合、看護師が就業している場所である事業所（施設内）（非常勤職員）
        SelectSQL = SelectSQL & ",tb1.J0083 as tb1_J0083"           'J0083：（１５）看護師が雇用されている場合、看護師が就業している場所である事業所（施設外）（常勤職員）
        SelectSQL = SelectSQL & ",tb1.J0085 as tb1_J0085"           'J0085：（１６）栄養士（常勤換算後の人数）
        SelectSQL = SelectSQL & ",tb1.J0086 as tb1_J0086"           'J0086：（１６）栄養士（兼務１の人数）
        SelectSQL = SelectSQL & ",tb1.J0088 as tb1_J0088"           'J0088：（１７）調理員（常勤換算後の人数）
        SelectSQL = SelectSQL & ",tb1.J0089 as tb1_J0089"           'J0089：（１７）調理員（兼務１の人数）
        SelectSQL = SelectSQL & ",tb1.J0093 as tb1_J0093"           'J0093：（１９）調理員が委託されている場合、委託されている職員数（手話通訳者を除く）
        SelectSQL = SelectSQL & ",tb1.J0098 as tb1_J0098"           'J0098：（２０）このうち、強度行動障害支援者養成研修修了者の人数
        SelectSQL = SelectSQL & ",tb1.J0099 as tb1_J0099"           'J0099：（２１）強度行動障害支援者養成研修指導者研修の修了者の人数
        SelectSQL = SelectSQL & ",tb1.J0101 as tb1_J0101"           'J0101：（２２）（２）この養成施設の管理者を除く指導員資格を持つ専任の指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0102 as tb1_J0102"           'J0102：（２２）（２）この養成施設の管理者を除く指導員資格を持つ専任の指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0103 as tb1_J0103"           'J0103：（２２）（２）この養成施設の管理者を除く指導員資格を持つ専任の指導員数（その他）
        SelectSQL = SelectSQL & ",tb1.J0105 as tb1_J0105"           'J0105：（２３）この養成施設の管理者が兼務する指導員資格を持つ人数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0106 as tb1_J0106"           'J0106：（２３）この養成施設の管理者が兼務する指導員資格を持つ人数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0108 as tb1_J0108"           'J0108：（２４）（２）の内で、この養成施設ともう一つの施設の両方の従事者を兼務する指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0109 as tb1_J0109"           'J0109：（２４）（２）の内で、この養成施設ともう一つの施設の両方の従事者を兼務する指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0113 as tb1_J0113"           'J0113：（２６）所長（施設長し事務長が兼務の有1の場合、（１）については、定員４０人を超える施設については、１人を超える規模の施設については４以上の求人に応じて、小規模施設については３以上）
        SelectSQL = SelectSQL & ",tb1.J0118 as tb1_J0118"           'J0118：（２７）栄養士（兼務１の人数）（Ａ（定員４０人以上の施設））
        SelectSQL = SelectSQL & ",tb1.J0119 as tb1_J0119"           'J0119：（２７）栄養士（兼務１の人数）（Ｂのうち給食業務従事者のうち栄養ケア・マネジメントを実施する者（定員４０人未満の施設））
        SelectSQL = SelectSQL & ",tb1.J0121 as tb1_J0121"           'J0121：（２８）調理員（常勤換算後の人数）（Ａ（定員４０人以上の施設））
        SelectSQL = SelectSQL & ",tb1.J0122 as tb1_J0122"           'J0122：（２８）調理員（兼務１の人数）（Ｂのうち給食業務従事者のうち栄養ケア・マネジメントを実施する者（定員４０人未満の施設））
        SelectSQL = SelectSQL & ",tb1.J0133 as tb1_J0133"           'J0133：（２９）（１）この養成施設の指導員資格を持つ常勤兼務の（０．５）指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0138 as tb1_J0138"           'J0138：（３０）（１）この養成施設の指導員資格を持つ常勤専従の（１．０）指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0139 as tb1_J0139"           'J0139：（３０）（１）この養成施設の指導員資格を持つ常勤専従の（１．０）指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0143 as tb1_J0143"           'J0143：（３１）（１）の内で、この養成施設ともう一つの施設の両方の従事者を兼務する（０．５）指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0148 as tb1_J0148"           'J0148：（３２）（１）の内で、他の施設から派遣されている（◎）指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0149 as tb1_J0149"           'J0149：（３２）（１）の内で、他の施設から派遣されている（◎）指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0151 as tb1_J0151"           'J0151：（３２）（１）の内で、他の施設から派遣されている（◎）指導員数（その他）
        SelectSQL = SelectSQL & ",tb1.J0152 as tb1_J0152"           'J0152：（３２）（１）の内で、他の施設から派遣されている（◎）指導員数（施設種別）
        SelectSQL = SelectSQL & ",tb1.J0163 as tb1_J0163"           'J0163：（３３）（２）この養成施設の指導員資格を持つ常勤兼務の（０．５）指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0168 as tb1_J0168"           'J0168：（３４）（２）この養成施設の指導員資格を持つ常勤専従の（１．０）指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0169 as tb1_J0169"           'J0169：（３４）（２）この養成施設の指導員資格を持つ常勤専従の（１．０）指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0173 as tb1_J0173"           'J0173：（３５）（２）の内で、この養成施設ともう一つの施設の両方の従事者を兼務する（０．５）指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0178 as tb1_J0178"           'J0178：（３６）（２）の内で、他の施設から派遣されている（◎）指導員数（社会福祉士）
        SelectSQL = SelectSQL & ",tb1.J0179 as tb1_J0179"           'J0179：（３６）（２）の内で、他の施設から派遣されている（◎）指導員数（介護福祉士）
        SelectSQL = SelectSQL & ",tb1.J0181 as tb1_J0181"           'J0181：（３６）（２）の内で、他の施設から派遣されている（◎）指導員数（その他）
        SelectSQL = SelectSQL & ",tb1.J0182 as tb1_J0182"           'J0182：（３６）（２）の内で、他の施設から派遣されている（◎）指導員数（施設種別）
        SelectSQL = SelectSQL & ",tb1.J0191 as tb1_J0191"           'J0191：（３８）栄養士（兼務１の人数）Ｅ（定員４０人以上の施設（常勤換算後の人数））
        SelectSQL = SelectSQL & ",tb1.J0192 as tb1_J0192"           'J0192：（３８）栄養士（兼務１の人数）Ｇ（定員４０人未満の施設（常勤換算後の人数））
        ' J0193 is selected like the others even though it has no label comment; Page_Load also
        ' makes its box read-only.
        SelectSQL = SelectSQL & ",tb1.J0193 as tb1_J0193"
        ' The ten 入力フラグ columns are read along with the data fields and come out as tb1_入力フラグ01 to
        ' tb1_入力フラグ10.
        SelectSQL = SelectSQL & ",tb1.入力フラグ01 as tb1_入力フラグ01"
        SelectSQL = SelectSQL & ",tb1.入力フラグ02 as tb1_入力フラグ02"
        SelectSQL = SelectSQL & ",tb1.入力フラグ03 as tb1_入力フラグ03"
        SelectSQL = SelectSQL & ",tb1.入力フラグ04 as tb1_入力フラグ04"
        SelectSQL = SelectSQL & ",tb1.入力フラグ05 as tb1_入力フラグ05"
        SelectSQL = SelectSQL & ",tb1.入力フラグ06 as tb1_入力フラグ06"
        SelectSQL = SelectSQL & ",tb1.入力フラグ07 as tb1_入力フラグ07"
        SelectSQL = SelectSQL & ",tb1.入力フラグ08 as tb1_入力フラグ08"
        SelectSQL = SelectSQL & ",tb1.入力フラグ09 as tb1_入力フラグ09"
        SelectSQL = SelectSQL & ",tb1.入力フラグ10 as tb1_入力フラグ10"
        ' UPDCHK is read together with the data, so the loaded row carries its current
        ' update-check value.
        SelectSQL = SelectSQL & ",tb1.UPDCHK as tb1_UPDCHK"         '更新チェック

        SelectSQL = SelectSQL & " from JISY092 as tb1"

        ' Key values are concatenated straight into the text. gﾈﾝﾄﾞ is turned into text by the &
        ' operator and placed in quotes, while the two numbers go in bare: TCD 5 and HCD 12 give
        ' "tb1.TCD = 5" and "tb1.HCD = 12". The BETWEEN 001 AND 299 clause means an HCD of 0, or
        ' of 300 and above, matches no row, and the screen is then left unfilled.
        SelectSQL = SelectSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
                              & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                              & " and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                              & " and  tb1.HCD between 001 and 299"


        ' A trailing semicolon ends the statement, and Data_Set passes the finished string,
        ' semicolon included, to ExecuteSql2.
        SelectSQL = SelectSQL & ";"

        Sql_Select_Set = SelectSQL

    End Function


    ''' <summary>
    ''' 画面表示処理（遷移元のパラメータを取得し、初回は入力制御・見出し・データ表示）
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '遷移元画面のパラメータを変数に返して、取得出来なかった場合ログイン画面に遷移
        If Session("Param") Is Nothing Then
            ' Without Session("Param") the request is sent to the login page with mode=timeout.
            ' Response.Redirect with one argument ends the response, so the copies below do not
            ' run.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")    'タイムアウト
        Else
            ' pm is kept as a page-level field so that Data_Check can change it and store it back
            ' later.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '持ち回るパラメータを変数に設定
        guserid = pm.guserid
        ' These page-level copies are what Sql_Select_Set, Data_Check and the log lines read. They
        ' are refreshed on every request, postbacks included.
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
        ' gchkkey joins fixed-width parts: gﾈﾝﾄﾞ as a four-digit year, gﾈﾝｹﾞﾂ as year and month,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as d2, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as d3 and gdiv as d2. That gives 4+6+2+3+2 = 17
        ' characters; TCD 5, HCD 12 and gdiv 1 end the key with 05, 012 and 01.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェック用に追加
        If Session("UpdChk") IsNot Nothing Then
            ' The update-check pair saved by Data_Update is restored on each request, so the
            ' timestamp written on one postback is still there on the next. When the key is
            ' absent, gupdchk keeps whatever value the field already has.
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' The setup below runs only on the first request. ReadOnly, OnClientClick, the added
        ' attributes and label texts set here are carried across postbacks by view state.
        If Not IsPostBack Then

            'メッセージを設定
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            '参照モードの場合
            If pm.gLock = 1 Then
                '各種ボタンを非表示にする
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                'メッセージをクリア
                戻るボタン.OnClientClick = ""
            End If

            'テキストボックスの入力制御（初期表示：計算項目は入力不可）
            J0001.ReadOnly = True
            ' These computed boxes cannot be typed into. A read-only TextBox also ignores a posted
            ' change, so a value altered in the browser is not loaded back on postback and the
            ' server keeps its own value.
            J0013.ReadOnly = True
            J0018.ReadOnly = True
            J0019.ReadOnly = True
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0025.ReadOnly = True
            J0026.ReadOnly = True
            J0027.ReadOnly = True
            J0028.ReadOnly = True
            J0029.ReadOnly = True
            J0033.ReadOnly = True
            J0038.ReadOnly = True
            J0039.ReadOnly = True
            J0041.ReadOnly = True
            J0042.ReadOnly = True
            J0043.ReadOnly = True
            J0045.ReadOnly = True
            J0046.ReadOnly = True
            J0047.ReadOnly = True
            J0048.ReadOnly = True
            J0049.ReadOnly = True
            J0053.ReadOnly = True
            J0058.ReadOnly = True
            J0059.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0073.ReadOnly = True
            J0078.ReadOnly = True
            J0079.ReadOnly = True
            J0081.ReadOnly = True
            J0082.ReadOnly = True
            J0083.ReadOnly = True
            J0085.ReadOnly = True
            J0086.ReadOnly = True
            J0088.ReadOnly = True
            J0089.ReadOnly = True
            J0093.ReadOnly = True
            J0098.ReadOnly = True
            J0099.ReadOnly = True
            J0101.ReadOnly = True
            J0102.ReadOnly = True
            J0103.ReadOnly = True
            J0105.ReadOnly = True
            J0106.ReadOnly = True
            J0108.ReadOnly = True
            J0109.ReadOnly = True
            J0113.ReadOnly = True
            J0118.ReadOnly = True
            J0119.ReadOnly = True
            J0121.ReadOnly = True
            J0122.ReadOnly = True
            J0133.ReadOnly = True
            J0138.ReadOnly = True
            J0139.ReadOnly = True
            J0143.ReadOnly = True
            J0148.ReadOnly = True
            J0149.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0163.ReadOnly = True
            J0168.ReadOnly = True
            J0169.ReadOnly = True
            J0173.ReadOnly = True
            J0178.ReadOnly = True
            J0179.ReadOnly = True
            J0181.ReadOnly = True
            J0182.ReadOnly = True
            J0191.ReadOnly = True
            J0192.ReadOnly = True
            J0193.ReadOnly = True

            'テキストボックスに入力した際に入力されている値をすべて選択
            J0001.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole content on focus lets a typed value replace the old one;
            ' read-only boxes get the same attribute.
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0017.Attributes.Add("onfocus", "this.select();")
            J0018.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0027.Attributes.Add("onfocus", "this.select();")
            J0028.Attributes.Add("onfocus", "this.select();")
            J0029.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0036.Attributes.Add("onfocus", "this.select();")
            J0037.Attributes.Add("onfocus", "this.select();")
            J0038.Attributes.Add("onfocus", "this.select();")
            J0039.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0046.Attributes.Add("onfocus", "this.select();")
            J0047.Attributes.Add("onfocus", "this.select();")
            J0048.Attributes.Add("onfocus", "this.select();")
            J0049.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0055.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0057.Attributes.Add("onfocus", "this.select();")
            J0058.Attributes.Add("onfocus", "this.select();")
            J0059.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0075.Attributes.Add("onfocus", "this.select();")
            J0076.Attributes.Add("onfocus", "this.select();")
            J0078.Attributes.Add("onfocus", "this.select();")
            J0079.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0085.Attributes.Add("onfocus", "this.select();")
            J0086.Attributes.Add("onfocus", "this.select();")
            J0088.Attributes.Add("onfocus", "this.select();")
            J0089.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0095.Attributes.Add("onfocus", "this.select();")
            J0096.Attributes.Add("onfocus", "this.select();")
            J0098.Attributes.Add("onfocus", "this.select();")
            J0099.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0105.Attributes.Add("onfocus", "this.select();")
            J0106.Attributes.Add("onfocus", "this.select();")
            J0108.Attributes.Add("onfocus", "this.select();")
            J0109.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")
            J0116.Attributes.Add("onfocus", "this.select();")
            J0118.Attributes.Add("onfocus", "this.select();")
            J0119.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0136.Attributes.Add("onfocus", "this.select();")
            J0137.Attributes.Add("onfocus", "this.select();")
            J0138.Attributes.Add("onfocus", "this.select();")
            J0139.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0145.Attributes.Add("onfocus", "this.select();")
            J0146.Attributes.Add("onfocus", "this.select();")
            J0147.Attributes.Add("onfocus", "this.select();")
            J0148.Attributes.Add("onfocus", "this.select();")
            J0149.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0163.Attributes.Add("onfocus", "this.select();")
            J0165.Attributes.Add("onfocus", "this.select();")
            J0166.Attributes.Add("onfocus", "this.select();")
            J0167.Attributes.Add("onfocus", "this.select();")
            J0168.Attributes.Add("onfocus", "this.select();")
            J0169.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0175.Attributes.Add("onfocus", "this.select();")
            J0176.Attributes.Add("onfocus", "this.select();")
            J0177.Attributes.Add("onfocus", "this.select();")
            J0178.Attributes.Add("onfocus", "this.select();")
            J0179.Attributes.Add("onfocus", "this.select();")
            J0181.Attributes.Add("onfocus", "this.select();")
            J0182.Attributes.Add("onfocus", "this.select();")
            J0191.Attributes.Add("onfocus", "this.select();")
            J0192.Attributes.Add("onfocus", "this.select();")
            J0193.Attributes.Add("onfocus", "this.select();")

            '都道府県コード＆名称をセット
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")             '都道府県番号
            ' The padded codes are also used unquoted inside the Refer conditions below. For
            ' example, HCD 12 shows as 012, and TCD 5 gives the condition "TCD = 05".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")             '保険者番号
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' The name lookup is narrowed by both HCD and TCD, because the same HCD text can
            ' appear under different TCD values.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO is filled but hidden; the year the user sees appears only in the heading built
            ' from the same gﾈﾝﾄﾞ.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"

            'データ表示
            Call Data_Set()

            'タブキーで遷移して来た時に入力可能な最後のデータ項目にカーソルを置く
            For Each con1 As Object In Me.Page.Controls
                ' Walks only two levels of the control tree, the page's children and their
                ' children, looking for a visible, editable TextBox. Exit For leaves only the
                ' inner loop, so each top-level container can call Focus once. Because a later
                ' Focus call replaces an earlier one, the cursor ends in the first such box of the
                ' last container that has one.
                For Each con2 As Object In con1.Controls
                    ' The type is compared by its full name, so a class derived from TextBox is
                    ' not matched.
                    If con2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' Visible and ReadOnly are reached through late binding on Object, which
                        ' needs Option Strict Off. And evaluates both sides, which is harmless
                        ' here because a TextBox has both properties.
                        If con2.Visible = True And con2.ReadOnly = False Then
                            con2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' データセット（自分で接続し、1行目を画面に表示する。失敗時はメッセージを出して False）
    ''' </summary>
    Private Function Data_Set() As Boolean

        ' dr starts as Nothing so the Finally can tell whether a reader was ever created.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim cn As New OdbcDbIf
        Data_Set = False

        ' The SQL is built before the Try, from the key fields Page_Load set on this request.
        sql = Sql_Select_Set()

        Try
            ' Opens its own connection with the kokuho arguments; the Finally disconnects it on
            ' every path once the Try is entered.
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            dr = cn.ExecuteSql2(sql, -1)
            ' Only the first row is read. With no row, Gamen_Set is skipped and the boxes keep
            ' what they already had.
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If

            ' True means the query ran, not that a row was found.
            Data_Set = True

        Catch ex As Exception
            ' Any failure, from connecting through Gamen_Set, is shown in JMsgBox and leaves
            ' Data_Set False; Page_Load does not look at the result.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' Disposes the reader before disconnecting, on success and failure alike.
            If Not dr Is Nothing Then dr.Dispose()
            cn.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' データセット（呼び出し元の接続を使う。エラーはログに書いて呼び出し元へ投げる）
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' This form only creates and disposes the reader; the caller's connection stays open.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Data_Set = False

        '関数名を取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()

        Try
            ' Runs on the caller's connection, so the read sees the caller's transaction if one is
            ' open.
            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If
            ' There is no Finally, so the reader is disposed here on success and in the Catch on
            ' failure.
            dr.Dispose()

            ' As in the self-connecting form, True is returned even when no row matched.
            Data_Set = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            'エラー内容をログファイルに出力
            Dim UserIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            ' Client address and browser name plus version are collected only for the log line
            ' below.
            Dim BrowserVer As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line is built from cm.ErrorLogMessageFormat with the client address,
            ' browser, guserid, the fixed page name "J07013画", the method name from reflection
            ' ("Data_Set"), and the exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIPAddress, BrowserVer, guserid, "J07013画", methodName, ex.Source, ex.Message))
            ' Throw with no argument rethrows the same exception with its stack, leaving the
            ' caller to decide on rollback and on what the user sees.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' データ更新（自分で接続・トランザクション。0件なら他のユーザが更新済み）
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim cn As New OdbcDbIf
        ' tran becomes True right after Connect succeeds and before BeginTransaction. A failure in
        ' BeginTransaction or later therefore goes through RollbackTransaction and Disconnect,
        ' while a failed Connect skips both.
        Dim tran As Boolean = False
        Data_Update = False

        '更新チェック用に追加
        Dim dt As DateTime = DateTime.Now
        ' The "yyyy/MM/dd HH:mm:ss" format gives 19 characters and the milliseconds add 3, making
        ' 22. The "/" in a custom format is the culture's date separator, so the cut below assumes
        ' a one-character separator. The time is set before the Try, ahead of Sql_Update_Set_01.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' Substring(0, 20) keeps only the first millisecond digit: for 12:34:56 and 789 ms the
        ' text ends in 56789 before the cut and in 567 after it.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データベースに接続
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            tran = True
            cn.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' A result of 0 is treated as the row having been changed or removed by another user.
            ' The thrown message reaches the user through the Catch, after rollback.
            If cn.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Commit and Disconnect both come before the gupdchk copy, so the session is only
            ' updated after the row is committed.
            cn.CommitTransaction()
            cn.Disconnect()

            ' gupdchk(1) is copied from gupdchk(0) only after a successful commit, and the pair
            ' goes into Session("UpdChk") for Page_Load to restore on later requests. On failure
            ' gupdchk(0) already holds the new time but gupdchk(1) keeps its old value.
            gupdchk(1) = gupdchk(0) 'DB登録時のケース　更新後のtime＝登録時のtime
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            If tran Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            ' Returns False after the message; nothing is thrown to the caller.
            Call JMsgBox("Data_Update", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' データ更新（呼び出し元の接続・トランザクションを使う。コミット・ロールバックは呼び出し元）
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        ' Uses the caller's connection and transaction, so it neither commits nor disconnects.
        Dim sql As String = ""
        Data_Update = False

        '関数名を取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新チェック用に追加
        Dim dt As DateTime = DateTime.Now
        ' Builds the same 20-character timestamp as the self-connecting form, before the statement
        ' is built.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            sql = Sql_Update_Set_01()
            ' A 0 result throws the same message as the other form, but here it is logged and
            ' rethrown instead of shown.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Session("UpdChk") is updated as soon as the statement succeeds, before the caller
            ' commits or rolls back.
            gupdchk(1) = gupdchk(0) 'DB登録時のケース　更新後のtime＝登録時のtime
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            'エラー内容をログファイルに出力
            Dim UserIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim BrowserVer As String = Request.Browser.Browser & Request.Browser.Version
            ' Logs in the same format as Data_Set(db), with "Data_Update" as the method name.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIPAddress, BrowserVer, guserid, "J07013画", methodName, ex.Source, ex.Message))
            ' Rethrows so the caller can roll back its transaction and report the error.
            Throw
        End Try

    End Function

End Class
