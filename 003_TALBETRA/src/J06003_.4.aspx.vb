' Code-behind for a data-entry page that takes its key values from the "Param" object in session,
' sets up the form on the first request, and fills it from one database row. Page_Load copies the
' session values into page fields and builds gchkkey from them. It then locks most text boxes,
' fills the header labels and master-table names, and calls Data_Set, which passes the first row
' of Sql_Select_Set to Gamen_Set. Data_Update runs two update statements, stamps gupdchk and
' stores it in session as "UpdChk", and Data_Check runs ClsCheck steps and opens an error print
' window. The parameterless overloads own their connection and report errors with JMsgBox, while
' the OdbcDbIf overloads use the caller's connection, log the error and rethrow it.
Option Explicit On

Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Partial Public Class J06003画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Runs on every request. It always reloads the key fields from session, but builds the form
    ''' only when the request is not a postback, so later postbacks keep what the first request set.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect with only a URL ends the response, so the code below never runs with
        ' pm unset after a timeout.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' DirectCast throws InvalidCastException, not Nothing, if the session entry holds some
            ' other type.
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        'ページ初期値設定
        guserid = pm.guserid
        ' The values are copied into page fields so that Data_Set, Data_Update and Data_Check can
        ' use them without reading the session again.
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
        ' Key text built from the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, then three
        ' zero-padded numbers. For example, fiscal 2011, month 2012/03, values 5, 12 and 1 give
        ' "2011" + "201203" + "05" + "012" + "01" = "20112012030501201". The padding sets only a
        ' minimum width, so a value of 100 or more in a "d2" part makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        'ページ初期値設定
        If Session("UpdChk") IsNot Nothing Then
            ' Assigned only when "UpdChk" exists in session; otherwise gupdchk keeps whatever
            ' value it already had.
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' The settings below are made once. Control properties and attributes set here are kept
        ' across postbacks through view state as long as it is enabled.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A locked record hides both action buttons and clears the leave-page confirmation,
            ' because nothing on the page can be saved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            '○クリアー
            '読取専用
            J1021.ReadOnly = True '人数
            ' Every box in this list shows its value but is locked on the client, and the server
            ' does not take text posted back from a read-only TextBox. Because of that, values
            ' reach these boxes only from server code such as Gamen_Set.
            J1031.ReadOnly = True '人数
            J104001.ReadOnly = True '療養費支給額_理学
            J104101.ReadOnly = True '療養費支給額_作業
            J104401.ReadOnly = True '療養費支給額_言語
            J104501.ReadOnly = True '療養費支給額_柔道
            J104002.ReadOnly = True '療養費支給額_理学
            J104102.ReadOnly = True '療養費支給額_作業
            J104402.ReadOnly = True '療養費支給額_言語
            J104502.ReadOnly = True '療養費支給額_柔道
            J104003.ReadOnly = True '療養費支給額_理学
            J104103.ReadOnly = True '療養費支給額_作業
            J104403.ReadOnly = True '療養費支給額_言語
            J104503.ReadOnly = True '療養費支給額_柔道
            J104004.ReadOnly = True '療養費支給額_理学
            J104104.ReadOnly = True '療養費支給額_作業
            J104404.ReadOnly = True '療養費支給額_言語
            J104504.ReadOnly = True '療養費支給額_柔道
            J104005.ReadOnly = True '療養費支給額_理学
            J104105.ReadOnly = True '療養費支給額_作業
            J104405.ReadOnly = True '療養費支給額_言語
            J104505.ReadOnly = True '療養費支給額_柔道
            J104006.ReadOnly = True '療養費支給額_理学
            J104106.ReadOnly = True '療養費支給額_作業
            J104406.ReadOnly = True '療養費支給額_言語
            J104506.ReadOnly = True '療養費支給額_柔道
            J104007.ReadOnly = True '療養費支給額_理学
            J104107.ReadOnly = True '療養費支給額_作業
            J104407.ReadOnly = True '療養費支給額_言語
            J104507.ReadOnly = True '療養費支給額_柔道
            J104008.ReadOnly = True '療養費支給額_理学
            J104108.ReadOnly = True '療養費支給額_作業
            J104408.ReadOnly = True '療養費支給額_言語
            J104508.ReadOnly = True '療養費支給額_柔道
            J104009.ReadOnly = True '療養費支給額_理学
            J104109.ReadOnly = True '療養費支給額_作業
            J104409.ReadOnly = True '療養費支給額_言語
            J104509.ReadOnly = True '療養費支給額_柔道
            J104010.ReadOnly = True '療養費支給額_理学
            J104110.ReadOnly = True '療養費支給額_作業
            J104410.ReadOnly = True '療養費支給額_言語
            J104510.ReadOnly = True '療養費支給額_柔道
            J104011.ReadOnly = True '療養費支給額_理学
            J104111.ReadOnly = True '療養費支給額_作業
            J104411.ReadOnly = True '療養費支給額_言語
            J104511.ReadOnly = True '療養費支給額_柔道
            J104012.ReadOnly = True '療養費支給額_理学
            J104112.ReadOnly = True '療養費支給額_作業
            J104412.ReadOnly = True '療養費支給額_言語
            J104512.ReadOnly = True '療養費支給額_柔道
            J104013.ReadOnly = True '療養費支給額_理学
            J104113.ReadOnly = True '療養費支給額_作業
            J104413.ReadOnly = True '療養費支給額_言語
            J104513.ReadOnly = True '療養費支給額_柔道
            J104014.ReadOnly = True '療養費支給額_理学
            J104114.ReadOnly = True '療養費支給額_作業
            J104414.ReadOnly = True '療養費支給額_言語
            J104514.ReadOnly = True '療養費支給額_柔道
            J104015.ReadOnly = True '療養費支給額_理学
            J104115.ReadOnly = True '療養費支給額_作業
            J104415.ReadOnly = True '療養費支給額_言語
            J104515.ReadOnly = True '療養費支給額_柔道
            J1201.ReadOnly = True '人数
            J1205.ReadOnly = True '療養費支給額_理学
            J1211.ReadOnly = True '人数
            J1215.ReadOnly = True '療養費支給額_理学
            J2021.ReadOnly = True '人数
            J2031.ReadOnly = True '人数
            J204001.ReadOnly = True '療養費支給額_理学
            J204101.ReadOnly = True '療養費支給額_作業
            J204401.ReadOnly = True '療養費支給額_言語
            J204501.ReadOnly = True '療養費支給額_柔道
            J204002.ReadOnly = True '療養費支給額_理学
            J204102.ReadOnly = True '療養費支給額_作業
            J204402.ReadOnly = True '療養費支給額_言語
            J204502.ReadOnly = True '療養費支給額_柔道
            J204003.ReadOnly = True '療養費支給額_理学
            J204103.ReadOnly = True '療養費支給額_作業
            J204403.ReadOnly = True '療養費支給額_言語
            J204503.ReadOnly = True '療養費支給額_柔道
            J204004.ReadOnly = True '療養費支給額_理学
            J204104.ReadOnly = True '療養費支給額_作業
            J204404.ReadOnly = True '療養費支給額_言語
            J204504.ReadOnly = True '療養費支給額_柔道
            J204005.ReadOnly = True '療養費支給額_理学
            J204105.ReadOnly = True '療養費支給額_作業
            J204405.ReadOnly = True '療養費支給額_言語
            J204505.ReadOnly = True '療養費支給額_柔道
            J204006.ReadOnly = True '療養費支給額_理学
            J204106.ReadOnly = True '療養費支給額_作業
            J204406.ReadOnly = True '療養費支給額_言語
            J204506.ReadOnly = True '療養費支給額_柔道
            J204007.ReadOnly = True '療養費支給額_理学
            J204107.ReadOnly = True '療養費支給額_作業
            J204407.ReadOnly = True '療養費支給額_言語
            J204507.ReadOnly = True '療養費支給額_柔道
            J204008.ReadOnly = True '療養費支給額_理学
            J204108.ReadOnly = True '療養費支給額_作業
            J204408.ReadOnly = True '療養費支給額_言語
            J204508.ReadOnly = True '療養費支給額_柔道
            J204009.ReadOnly = True '療養費支給額_理学
            J204109.ReadOnly = True '療養費支給額_作業
            J204409.ReadOnly = True '療養費支給額_言語
            J204509.ReadOnly = True '療養費支給額_柔道
            J2201.ReadOnly = True '人数
            J2205.ReadOnly = True '療養費支給額_理学
            J2211.ReadOnly = True '人数
            J2215.ReadOnly = True '療養費支給額_理学
            J3021.ReadOnly = True '人数
            J3031.ReadOnly = True '人数
            J304001.ReadOnly = True '療養費支給額_理学
            J304101.ReadOnly = True '療養費支給額_作業
            J304401.ReadOnly = True '療養費支給額_言語
            J304501.ReadOnly = True '療養費支給額_柔道
            J304002.ReadOnly = True '療養費支給額_理学
            J304102.ReadOnly = True '療養費支給額_作業
            J304402.ReadOnly = True '療養費支給額_言語
            J304502.ReadOnly = True '療養費支給額_柔道
            J304003.ReadOnly = True '療養費支給額_理学
            J304103.ReadOnly = True '療養費支給額_作業
            J304403.ReadOnly = True '療養費支給額_言語
            J304503.ReadOnly = True '療養費支給額_柔道
            J304004.ReadOnly = True '療養費支給額_理学
            J304104.ReadOnly = True '療養費支給額_作業
            J304404.ReadOnly = True '療養費支給額_言語
            J304504.ReadOnly = True '療養費支給額_柔道
            J304005.ReadOnly = True '療養費支給額_理学
            J304105.ReadOnly = True '療養費支給額_作業
            J304405.ReadOnly = True '療養費支給額_言語
            J304505.ReadOnly = True '療養費支給額_柔道
            J304006.ReadOnly = True '療養費支給額_理学
            J304106.ReadOnly = True '療養費支給額_作業
            J304406.ReadOnly = True '療養費支給額_言語
            J304506.ReadOnly = True '療養費支給額_柔道
            J304007.ReadOnly = True '療養費支給額_理学
            J304107.ReadOnly = True '療養費支給額_作業
            J304407.ReadOnly = True '療養費支給額_言語
            J304507.ReadOnly = True '療養費支給額_柔道
            J304008.ReadOnly = True '療養費支給額_理学
            J304108.ReadOnly = True '療養費支給額_作業
            J304408.ReadOnly = True '療養費支給額_言語
            J304508.ReadOnly = True '療養費支給額_柔道
            J304009.ReadOnly = True '療養費支給額_理学
            J304109.ReadOnly = True '療養費支給額_作業
            J304409.ReadOnly = True '療養費支給額_言語
            J304509.ReadOnly = True '療養費支給額_柔道
            J3201.ReadOnly = True '人数
            J3205.ReadOnly = True '療養費支給額_理学
            J3211.ReadOnly = True '人数
            J3215.ReadOnly = True '療養費支給額_理学
            J4021.ReadOnly = True '人数
            J4031.ReadOnly = True '人数
            J404001.ReadOnly = True '療養費支給額_理学
            J404101.ReadOnly = True '療養費支給額_作業
            J404401.ReadOnly = True '療養費支給額_言語
            J404501.ReadOnly = True '療養費支給額_柔道
            J404002.ReadOnly = True '療養費支給額_理学
            J404102.ReadOnly = True '療養費支給額_作業
            J404402.ReadOnly = True '療養費支給額_言語
            J404502.ReadOnly = True '療養費支給額_柔道
            J404003.ReadOnly = True '療養費支給額_理学
            J404103.ReadOnly = True '療養費支給額_作業
            J404403.ReadOnly = True '療養費支給額_言語
            J404503.ReadOnly = True '療養費支給額_柔道
            J404004.ReadOnly = True '療養費支給額_理学
            J404104.ReadOnly = True '療養費支給額_作業
            J404404.ReadOnly = True '療養費支給額_言語
            J404504.ReadOnly = True '療養費支給額_柔道
            J404005.ReadOnly = True '療養費支給額_理学
            J404105.ReadOnly = True '療養費支給額_作業
            J404405.ReadOnly = True '療養費支給額_言語
            J404505.ReadOnly = True '療養費支給額_柔道
            J404006.ReadOnly = True '療養費支給額_理学
            J404106.ReadOnly = True '療養費支給額_作業
            J404406.ReadOnly = True '療養費支給額_言語
            J404506.ReadOnly = True '療養費支給額_柔道
            J404007.ReadOnly = True '療養費支給額_理学
            J404107.ReadOnly = True '療養費支給額_作業
            J404407.ReadOnly = True '療養費支給額_言語
            J404507.ReadOnly = True '療養費支給額_柔道
            J404008.ReadOnly = True '療養費支給額_理学
            J404108.ReadOnly = True '療養費支給額_作業
            J404408.ReadOnly = True '療養費支給額_言語
            J404508.ReadOnly = True '療養費支給額_柔道
            J404009.ReadOnly = True '療養費支給額_理学
            J404109.ReadOnly = True '療養費支給額_作業
            J404409.ReadOnly = True '療養費支給額_言語
            J404509.ReadOnly = True '療養費支給額_柔道
            J4201.ReadOnly = True '人数
            J4205.ReadOnly = True '療養費支給額_理学
            J4211.ReadOnly = True '人数
            J4215.ReadOnly = True '療養費支給額_理学
            ' J5211 and J5215 finish the locked list. J1191 to J4191 are not in it, but J5191 is.
            J5211.ReadOnly = True '人数
            J5215.ReadOnly = True '人数月数
            ' Data_Check reports its result through J5191MK, not through this box.
            J5191.ReadOnly = True 'エラー個所

            '入力項目にフォーカスが来た場合キータイピングを有効にする
            J1021.Attributes.Add("onfocus", "this.select();") '人数
            ' On focus the whole text is selected, so typing replaces the value instead of adding
            ' to it. The handler is also added to the read-only boxes, where it only selects the
            ' text.
            J1031.Attributes.Add("onfocus", "this.select();") '人数
            J104001.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104101.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104401.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104501.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104002.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104102.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104402.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104502.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104003.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104103.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104403.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104503.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104004.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104104.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104404.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104504.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104005.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104105.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104405.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104505.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104006.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104106.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104406.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104506.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104007.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104107.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104407.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104507.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104008.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104108.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104408.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104508.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104009.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104109.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104409.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104509.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104010.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104110.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104410.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104510.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104011.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104111.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104411.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104511.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104012.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104112.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104412.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104512.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104013.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104113.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104413.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104513.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104014.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104114.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104414.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104514.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J104015.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J104115.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J104415.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J104515.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J1201.Attributes.Add("onfocus", "this.select();") '人数
            J1205.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J1211.Attributes.Add("onfocus", "this.select();") '人数
            J1215.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J2021.Attributes.Add("onfocus", "this.select();") '人数
            J2031.Attributes.Add("onfocus", "this.select();") '人数
            J204001.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J204101.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J204401.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J204501.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J204002.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J204102.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J204402.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J204502.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J204003.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J204103.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J204403.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J204503.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J204004.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J204104.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J204404.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J204504.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J204005.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J204105.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J204405.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J204505.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J204006.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J204106.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J204406.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J204506.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J204007.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J204107.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J204407.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J204507.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J204008.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J204108.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J204408.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J204508.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J204009.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J204109.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J204409.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J204509.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J2201.Attributes.Add("onfocus", "this.select();") '人数
            J2205.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J2211.Attributes.Add("onfocus", "this.select();") '人数
            J2215.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J3021.Attributes.Add("onfocus", "this.select();") '人数
            J3031.Attributes.Add("onfocus", "this.select();") '人数
            J304001.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J304101.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J304401.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J304501.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J304002.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J304102.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J304402.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J304502.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J304003.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J304103.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J304403.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J304503.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J304004.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J304104.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J304404.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J304504.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J304005.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J304105.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J304405.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J304505.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J304006.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J304106.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J304406.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J304506.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J304007.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J304107.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J304407.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J304507.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J304008.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J304108.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J304408.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J304508.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J304009.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J304109.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J304409.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J304509.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J3201.Attributes.Add("onfocus", "this.select();") '人数
            J3205.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J3211.Attributes.Add("onfocus", "this.select();") '人数
            J3215.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J4021.Attributes.Add("onfocus", "this.select();") '人数
            J4031.Attributes.Add("onfocus", "this.select();") '人数
            J404001.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J404101.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J404401.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J404501.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J404002.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J404102.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J404402.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J404502.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J404003.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J404103.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J404403.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J404503.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J404004.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J404104.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J404404.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J404504.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J404005.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J404105.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J404405.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J404505.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J404006.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J404106.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J404406.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J404506.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J404007.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J404107.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J404407.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J404507.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J404008.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J404108.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J404408.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J404508.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J404009.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J404109.Attributes.Add("onfocus", "this.select();") '療養費支給額_作業
            J404409.Attributes.Add("onfocus", "this.select();") '療養費支給額_言語
            J404509.Attributes.Add("onfocus", "this.select();") '療養費支給額_柔道
            J4201.Attributes.Add("onfocus", "this.select();") '人数
            J4205.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J4211.Attributes.Add("onfocus", "this.select();") '人数
            J4215.Attributes.Add("onfocus", "this.select();") '療養費支給額_理学
            J5211.Attributes.Add("onfocus", "this.select();") '人数
            J5215.Attributes.Add("onfocus", "this.select();") '人数月数
            ' These error-location boxes get the select handler but are not in the read-only list
            ' above, so this code leaves them as editable as the markup makes them.
            J1191.Attributes.Add("onfocus", "this.select();") 'エラー個所
            J2191.Attributes.Add("onfocus", "this.select();") 'エラー個所
            J3191.Attributes.Add("onfocus", "this.select();") 'エラー個所
            J4191.Attributes.Add("onfocus", "this.select();") 'エラー個所
            J5191.Attributes.Add("onfocus", "this.select();") 'エラー個所

            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' The text is still set, but a control with Visible set to False is not rendered, so
            ' only server code sees NENDO.Text.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　療養給付費負担金対象費用額内訳表（市町村（平成18年度から平成23年度分再掲））"

            '都道府県コード名称
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The lookup condition is made by joining strings, so TCD.Text has to be set first.
            ' For value 5 it is "05", which gives the condition "TCD = 05".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            '都道府県コード名称

            '保険者コード名称
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' Both codes go into the condition, so for 12 and 5 it reads "HCD = 012 and TCD = 05".
            ' This relies on TCD.Text having been set above.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            '保険者コード名称

            '適用年月
            Label1000.Text = "平成24年 2月以前の"
            ' Both labels are fixed texts and do not depend on gﾈﾝﾄﾞ.
            Label1001.Text = "平成24年 3月以前の"
            '適用年月

            Data_Set()

            ' Gives focus to an editable text box after the data is loaded. Only the page's direct
            ' children and their own children are searched, so text boxes nested more deeply are
            ' never considered.
            For Each item In Me.Page.Controls
                For Each ctl In item.Controls
                    ' The test compares the exact type name as text, so a control of a class
                    ' derived from TextBox does not match. The late-bound ReadOnly below is read
                    ' only for real TextBox objects.
                    If ctl.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' "And" evaluates both sides, which is harmless here because both
                        ' properties exist on every TextBox that reaches this line.
                        If ctl.Visible = True And ctl.ReadOnly = False Then
                            ctl.Focus()
                            ' Exit For leaves only the inner loop. The outer loop then moves on to
                            ' the next container, which can call Focus again.
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

#Region "データセット"
    ''' <summary>
    ''' Loads the record with a connection that this method opens and closes itself. It returns True
    ''' when the query ran, even if no row came back, and returns False after showing the error.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Data_Set = False
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf

        strSQL = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER")
            ' ExecuteSql2 hands back an open reader. It has to stay open until Gamen_Set has read
            ' the row, which is why disposal waits for Finally.
            dr = db.ExecuteSql2(strSQL)

            ' Only the first row is used. When there are no rows, Gamen_Set is not called and the
            ' boxes keep the values from the markup.
            If dr.HasRows Then
                dr.Read()
                Call Gamen_Set(dr)
            End If

            Data_Set = True
        Catch ex As Exception
            ' Exit Function inside Catch still runs the Finally block, so the reader and the
            ' connection are released on failure too.
            JMsgBox("Data_Set", ex.Message) : Exit Function
        Finally
            ' The reader is disposed before Disconnect so that it is not left open on a closed
            ' connection.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Variant for callers that already hold an open OdbcDbIf, for example inside their own
    ''' transaction. It neither connects nor disconnects, and it does not show a message; it logs
    ''' the error and rethrows it, so the caller decides what to do.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Data_Set = False
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Gives the text "Data_Set", which is written into the error log entry.
        Dim strProcName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        strSQL = Sql_Select_Set()
        Try
            dr = db.ExecuteSql2(strSQL)

            If dr.HasRows Then
                dr.Read()
                Call Gamen_Set(dr)
            End If

            ' There is no Finally here, so the reader is disposed on this line after success and
            ' in Catch after a failure.
            dr.Dispose()

            Data_Set = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log line records the client address, browser name and version, user id, page
            ' name, method name, exception source and message, in the order that
            ' cm.ErrorLogMessageFormat receives them.
            Dim strHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowserName As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHostName, strBrowserName, guserid, "J06003画", strProcName, ex.Source, ex.Message))
            ' Rethrown so that the caller's own error handling, such as a rollback, still runs.
            Throw ex
        End Try
    End Function
#End Region

#Region "データ更新"
    ''' <summary>
    ''' Saves the form with its own connection and transaction. It returns True only after both
    ''' update statements have changed at least one row and the commit has succeeded; otherwise it
    ''' returns False after showing a message.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Data_Update = False
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim blnCon As Boolean = False
        Dim dt As Date = Date.Now

        ' The date and time take 19 characters and the millisecond adds 3 zero-padded digits, so
        ' the string always reaches the 20 characters that Substring needs.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' Cutting at 20 keeps only the first millisecond digit, so 789 ms ends in 7 and 7 ms in 0.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' blnCon tells the Catch block whether a connection was opened, so a failure inside
        ' Connect does not lead to a rollback or disconnect on a connection that never opened.
        Try
            db.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER")
            blnCon = True

            ' Both statements run in one transaction, so if either fails, or either one changes
            ' nothing, the other is rolled back as well.
            Call db.BeginTransaction()


            ' gupdchk(0) already holds this request's stamp, so if the builders use it, the new
            ' stamp is what they see.
            strSQL = Sql_Update_Set_01()
            ' A result of zero is treated as another user having changed the data first. The
            ' thrown text says another user processed it and asks the user to return to the menu,
            ' and the Catch block shows it to the user.
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Commit comes before gupdchk(1) and gupdchk(2) are set and stored, so the stamp in
            ' session changes only after a successful commit.
            Call db.CommitTransaction()
            db.Disconnect()

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            ' Stored so that Page_Load on later requests loads the new stamps back into gupdchk.
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            If blnCon = True Then
                Call db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The message is shown under the label "Data_Updatet", and the function returns False
            ' because Data_Update was set to False at the start.
            JMsgBox("Data_Updatet", ex.Message) : Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Same two updates, run on the caller's connection and inside its transaction. It neither
    ''' begins, commits nor rolls back anything. "UpdChk" in session is updated here, before the
    ''' caller commits, and errors are logged and rethrown as in Data_Set(db).
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Data_Update = False
        Dim strSQL As String = ""
        Dim strProcName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim dt As Date = Date.Now

        ' Uses the same 20-character stamp as the parameterless Data_Update.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            strSQL = Sql_Update_Set_01()
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            Dim strHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowserName As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHostName, strBrowserName, guserid, "J06003画", strProcName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
#End Region

#Region "データチェック"
    ''' <summary>
    ''' Runs the server-side check for the current keys, marks J5191MK with "ERR" when an error row
    ''' is found, and opens the error print page. It returns True when all steps ran, or False after
    ''' showing a message if any step threw.
    ''' </summary>
    Private Function Data_Check() As Boolean

        Data_Check = False

        Dim cChk As ClsCheck = New ClsCheck
        ' The checker is opened before its key fields are copied in, and the Finally block closes
        ' it on every path.
        Call cChk.Open()
        cChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cChk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cChk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cChk.gdiv = gdiv

        Try
            ' Cleared first so that an "ERR" left from an earlier check does not remain when this
            ' run finds no error.
            J5191MK.Text = ""

            ' HJERR削 and HJERRW削 run before J06003CHK(0), and HJERR作(1) runs before Exist, in that
            ' fixed order.
            Call cChk.HJERR削()
            Call cChk.HJERRW削()

            Call cChk.J06003CHK(0)
            'エラーがあるかどうか確認する
            Call cChk.HJERR作(1)
            ' Exist is called with 1, "EJ06341", table "HJERR", column "ERRCD" and the condition
            ' 正誤 = '×'. Only a True result marks the page with "ERR".
            If cChk.Exist(1, "EJ06341", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5191MK.Text = "ERR"
            End If

            ' The changed pm is written back to session before the print window is opened, so the
            ' session holds gikbn1 = 2 from this point on.
            pm.gikbn1 = 2
            Session("Param") = pm

            ' The print window is opened whether or not an error was found; only an exception in
            ' an earlier step skips it.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            'エラーがあるかどうか確認する
            Data_Check = True

        Catch ex As Exception
            ' On failure the steps after the failing call are skipped, J5191MK may stay empty, and
            ' the function returns False.
            JMsgBox("Data_Check", ex.Message)

        Finally

            ' Runs on success and on failure alike, so the checker opened at the start is always
            ' closed.
            Call cChk.Close()

        End Try
    End Function
#End Region

End Class
