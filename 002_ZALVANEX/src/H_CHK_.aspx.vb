' Records correction notes for one month, prefecture number and insurer number, and can mark that
' period's status row as printed. Page_Load copies the session parameters into page fields and
' fills the fifteen form-type and category drop-downs. The end button builds an INSERT for the
' filled rows and, if the print box is ticked, an UPDATE of the status table. It runs both in one
' transaction and then redirects to the return page. The select and fill helpers read the joined
' status and correction rows into hidden text boxes.
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class H_CHK完
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Filled from the session on every request, postbacks included, so each handler sees the
    ''' current user's context without reading the session itself.
    ''' </summary>
    Private guserid As String            'USERID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer  '都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer    '保険者番号
    ''' <summary>
    ''' Used as the TUKI key when reading and updating 状況F, and written as nengetu on insert, so all
    ''' three statements address the same period.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date            '年月
    Private gﾈﾝﾄﾞ As Date              '年度
    Private gdiv As Integer            '作業区分
    ''' <summary>
    ''' Redirect target after a save; when empty, the end button falls back to GMENU11.aspx.
    ''' </summary>
    Private gmenu As String            '戻り先
    Private gikbn1 As Integer          '医科件数
    Private gikbn2 As Integer          '歯科件数
    Private gikbn3 As Integer          '調剤件数
    Private gskbn1 As String           '医科審査区分
    Private gskbn2 As String           '歯科審査区分
    Private gskbn3 As String           '調剤審査区分

    Private gchkkey As String
    Private gupdchk(8) As String

    ''' <summary>
    ''' Provides SanitizeSQL, which is applied to every user-typed value before it is placed inside
    ''' a quoted SQL literal.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = Nothing

#Region " Web フォーム デザイナーで生成されたコード "

    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents 印刷F As System.Web.UI.WebControls.CheckBox
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents SYS As System.Web.UI.WebControls.TextBox
    Protected WithEvents ﾁｪｯｸ未F As System.Web.UI.WebControls.TextBox
    Protected WithEvents 完了F As System.Web.UI.WebControls.TextBox
    Protected WithEvents ﾌﾛｯﾋﾟｨF As System.Web.UI.WebControls.TextBox
    Protected WithEvents ﾁｪｯｸ日付 As System.Web.UI.WebControls.TextBox
    Protected WithEvents ﾁｪｯｸ時間 As System.Web.UI.WebControls.TextBox
    Protected WithEvents 訂正日 As System.Web.UI.WebControls.TextBox
    Protected WithEvents 訂正時間 As System.Web.UI.WebControls.TextBox
    Protected WithEvents 訂正報年月 As System.Web.UI.WebControls.TextBox
    Protected WithEvents 訂正報TCD As System.Web.UI.WebControls.TextBox
    Protected WithEvents 訂正報HCD As System.Web.UI.WebControls.TextBox
    Protected WithEvents FLG As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label16 As System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As System.Web.UI.WebControls.Label
    Protected WithEvents youshiki01 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku01 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori01 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou01 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki02 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku02 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori02 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou02 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki03 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku03 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori03 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou03 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki04 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku04 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori04 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou04 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki05 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku05 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori05 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou05 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki06 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku06 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori06 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou06 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki07 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku07 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori07 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou07 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki08 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku08 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori08 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou08 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki09 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku09 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori09 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou09 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki10 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku10 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori10 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou10 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki11 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku11 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori11 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou11 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki12 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku12 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori12 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou12 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki13 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku13 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori13 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou13 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki14 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku14 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori14 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou14 As System.Web.UI.WebControls.TextBox
    Protected WithEvents youshiki15 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents koumoku15 As System.Web.UI.WebControls.TextBox
    Protected WithEvents kategori15 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents naiyou15 As System.Web.UI.WebControls.TextBox
    Protected WithEvents 終了ボタン As System.Web.UI.WebControls.Button

#End Region

    ''' <summary>
    ''' Runs on every request: it checks the session, copies the parameters into fields, and does
    ''' control setup only on the first GET.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no session parameter, the default Response.Redirect ends the request, so the field
        ' copies below run only when pm came from the session.
        If (Session("Param") Is Nothing) Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                      'ユーザＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ      '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                        '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                          '年度
        gdiv = pm.gdiv                            '作業区分
        gmenu = pm.gmenu                          '戻り先ＵＲＬ
        gikbn1 = pm.gikbn1                        '医科件数
        gikbn2 = pm.gikbn2                        '歯科件数
        gikbn3 = pm.gikbn3                        '調剤件数
        gskbn1 = pm.gskbn1                        '医科審査区分(本人=1/家族=2)
        gskbn2 = pm.gskbn2                        '歯科審査区分(本人=1/家族=2)
        gskbn3 = pm.gskbn3                        '調剤審査区分(本人=1/家族=2)


        ' Control setup runs only on the first load; on postbacks, view state keeps the drop-down
        ' items and the hidden or read-only settings.
        If Not IsPostBack Then
            '初期処理
            Me.SYS.ReadOnly = True
            Me.SYS.Visible = False
            Me.ﾁｪｯｸ未F.ReadOnly = True
            Me.ﾁｪｯｸ未F.Visible = False
            Me.完了F.ReadOnly = True
            Me.完了F.Visible = False
            Me.ﾌﾛｯﾋﾟｨF.ReadOnly = True
            Me.ﾌﾛｯﾋﾟｨF.Visible = False
            Me.ﾁｪｯｸ日付.ReadOnly = True
            Me.ﾁｪｯｸ日付.Visible = False
            Me.ﾁｪｯｸ時間.ReadOnly = True
            Me.ﾁｪｯｸ時間.Visible = False
            Me.訂正日.ReadOnly = True
            Me.訂正日.Visible = False
            Me.訂正時間.ReadOnly = True
            Me.訂正時間.Visible = False
            Me.訂正報年月.ReadOnly = True
            Me.訂正報年月.Visible = False
            Me.訂正報TCD.ReadOnly = True
            Me.訂正報TCD.Visible = False
            Me.訂正報HCD.ReadOnly = True
            Me.訂正報HCD.Visible = False
            Me.FLG.ReadOnly = True
            Me.FLG.Visible = False

            ' Selecting the whole text on focus lets the user overwrite a value in one go.
            SYS.Attributes.Add("onfocus", "this.select();")
            ﾁｪｯｸ未F.Attributes.Add("onfocus", "this.select();")
            完了F.Attributes.Add("onfocus", "this.select();")
            ﾌﾛｯﾋﾟｨF.Attributes.Add("onfocus", "this.select();")
            ﾁｪｯｸ日付.Attributes.Add("onfocus", "this.select();")
            ﾁｪｯｸ時間.Attributes.Add("onfocus", "this.select();")
            訂正日.Attributes.Add("onfocus", "this.select();")
            訂正時間.Attributes.Add("onfocus", "this.select();")
            訂正報年月.Attributes.Add("onfocus", "this.select();")
            訂正報TCD.Attributes.Add("onfocus", "this.select();")
            訂正報HCD.Attributes.Add("onfocus", "this.select();")
            FLG.Attributes.Add("onfocus", "this.select();")

            naiyou01.Attributes.Add("onfocus", "this.select();")
            koumoku01.Attributes.Add("onfocus", "this.select();")
            naiyou02.Attributes.Add("onfocus", "this.select();")
            koumoku02.Attributes.Add("onfocus", "this.select();")
            naiyou03.Attributes.Add("onfocus", "this.select();")
            koumoku03.Attributes.Add("onfocus", "this.select();")
            naiyou04.Attributes.Add("onfocus", "this.select();")
            koumoku04.Attributes.Add("onfocus", "this.select();")
            naiyou05.Attributes.Add("onfocus", "this.select();")
            koumoku05.Attributes.Add("onfocus", "this.select();")
            naiyou06.Attributes.Add("onfocus", "this.select();")
            koumoku06.Attributes.Add("onfocus", "this.select();")
            naiyou07.Attributes.Add("onfocus", "this.select();")
            koumoku07.Attributes.Add("onfocus", "this.select();")
            naiyou08.Attributes.Add("onfocus", "this.select();")
            koumoku08.Attributes.Add("onfocus", "this.select();")
            naiyou09.Attributes.Add("onfocus", "this.select();")
            koumoku09.Attributes.Add("onfocus", "this.select();")
            naiyou10.Attributes.Add("onfocus", "this.select();")
            koumoku10.Attributes.Add("onfocus", "this.select();")
            naiyou11.Attributes.Add("onfocus", "this.select();")
            koumoku11.Attributes.Add("onfocus", "this.select();")
            naiyou12.Attributes.Add("onfocus", "this.select();")
            koumoku12.Attributes.Add("onfocus", "this.select();")
            naiyou13.Attributes.Add("onfocus", "this.select();")
            koumoku13.Attributes.Add("onfocus", "this.select();")
            naiyou14.Attributes.Add("onfocus", "this.select();")
            koumoku14.Attributes.Add("onfocus", "this.select();")
            naiyou15.Attributes.Add("onfocus", "this.select();")
            koumoku15.Attributes.Add("onfocus", "this.select();")

            ' Each youshiki01..youshiki15 control must be found by ID from the page. The blank
            ' first item makes an unused row's Text equal "", which Gamen_Check and Sql_Insert_Set
            ' read as "row not used".
            For I As Integer = 1 To 15
                Dim ddl1 As DropDownList = Me.Page.FindControl("youshiki" & I.ToString("00"))
                ddl1.Items.Add("")
                ddl1.Items.Add("事業月報Ａ表")
                ddl1.Items.Add("事業月報Ｂ表")
                ddl1.Items.Add("事業月報Ｃ表(1)")
                ddl1.Items.Add("事業月報Ｃ表(2)")
                ddl1.Items.Add("事業月報Ｃ表(3)")
                ddl1.Items.Add("事業月報Ｅ表")
                ddl1.Items.Add("事業月報Ｆ表(1)")
                ddl1.Items.Add("事業月報Ｆ表(2)")
            Next

            ' The category lists also start with a blank item. Unlike the form type, a blank
            ' category does not drop the row; it is inserted as an empty string.
            For I As Integer = 1 To 15
                Dim ddl1 As DropDownList = Me.Page.FindControl("kategori" & I.ToString("00"))
                ddl1.Items.Add("")
                ddl1.Items.Add("把握数値修正のための変更")
                ddl1.Items.Add("様式間突合エラー")
                ddl1.Items.Add("タイプミス")
                ddl1.Items.Add("その他")
            Next
            印刷F.Focus()

        Else
            '2度目以降の処理
        End If
    End Sub

    ''' <summary>
    ''' Connects, runs the join from Sql_Select_Set and returns True only if both steps succeed. The
    ''' reader is disposed without being read, so the screen is not filled here.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim strSQL As String = ""
        Dim cn As New OdbcDbIf
        Dim rtn As Boolean = False
        Dim Rd As OdbcDataReader

        'SQL文取得
        strSQL = Sql_Select_Set()
        '接続
        Try
            ' Any connect or query error is caught below, shown with JMsgBox, and leaves the
            ' result False. The Finally block disconnects in both cases.
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            Rd = cn.ExecuteSql2(strSQL, -1)
            rtn = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not Rd Is Nothing Then Rd.Dispose()
            cn.Disconnect()
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' rtn is set only after Connect succeeds, so the Catch rolls back and disconnects only when a
    ''' connection exists. Every failure shows the same fixed message rather than the exception
    ''' text.
    ''' </summary>
    Private Function Data_Insert() As Boolean
        Dim strSQL As String = ""
        Dim cn As New OdbcDbIf
        Dim rtn As Boolean = False

        Try

            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            rtn = True
            ' Commit and Disconnect are called inside the Try, so a failure in either also reaches
            ' the rollback branch.
            cn.BeginTransaction()

            '訂正報テーブルＩＮＳＥＲＴ
            cn.ExecuteSql(strSQL, -1)

            cn.CommitTransaction()
            cn.Disconnect()
            Data_Insert = True

        Catch ex As Exception
            If rtn = True Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the status row (状況F) joined to its correction row (訂正報) for the session's month,
    ''' prefecture number and insurer number. Both UPDCHK columns are returned under separate
    ''' aliases.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""


        '発行枚数
        strSQL = "select "
        strSQL &= " tb1.印刷F as tb1_印刷F"
        strSQL &= ",tb1.ﾁｪｯｸ未F as tb1_ﾁｪｯｸ未F"
        strSQL &= ",tb1.完了F as tb1_完了F"
        strSQL &= ",tb1.ﾌﾛｯﾋﾟｨF as tb1_ﾌﾛｯﾋﾟｨF"
        strSQL &= ",tb1.ﾁｪｯｸ日付 as tb1_ﾁｪｯｸ日付"
        strSQL &= ",tb1.ﾁｪｯｸ時間 as tb1_ﾁｪｯｸ時間"

        strSQL &= ",tb2.niti as tb2_niti"
        strSQL &= ",tb2.jikan as tb2_jikan"
        strSQL &= ",tb2.nengetu as tb2_nengetu"
        strSQL &= ",tb2.TCD as tb2_TCD"
        strSQL &= ",tb2.HCD as tb2_HCD"
        strSQL &= ",tb2.FLG as tb2_FLG"

        strSQL &= ",tb2.naiyou01 as tb2_naiyou01"
        strSQL &= ",tb2.youshiki01 as tb2_youshiki01"
        strSQL &= ",tb2.koumoku01 as tb2_koumoku01"
        strSQL &= ",tb2.kategori01 as tb2_kategori01"
        strSQL &= ",tb2.naiyou02 as tb2_naiyou02"
        strSQL &= ",tb2.youshiki02 as tb2_youshiki02"
        strSQL &= ",tb2.koumoku02 as tb2_koumoku02"
        strSQL &= ",tb2.kategori02 as tb2_kategori02"
        strSQL &= ",tb2.naiyou03 as tb2_naiyou03"
        strSQL &= ",tb2.youshiki03 as tb2_youshiki03"
        strSQL &= ",tb2.koumoku03 as tb2_koumoku03"
        strSQL &= ",tb2.kategori03 as tb2_kategori03"
        strSQL &= ",tb2.naiyou04 as tb2_naiyou04"
        strSQL &= ",tb2.youshiki04 as tb2_youshiki04"
        strSQL &= ",tb2.koumoku04 as tb2_koumoku04"
        strSQL &= ",tb2.kategori04 as tb2_kategori04"
        strSQL &= ",tb2.naiyou05 as tb2_naiyou05"
        strSQL &= ",tb2.youshiki05 as tb2_youshiki05"
        strSQL &= ",tb2.koumoku05 as tb2_koumoku05"
        strSQL &= ",tb2.kategori05 as tb2_kategori05"
        strSQL &= ",tb2.naiyou06 as tb2_naiyou06"
        strSQL &= ",tb2.youshiki06 as tb2_youshiki06"
        strSQL &= ",tb2.koumoku06 as tb2_koumoku06"
        strSQL &= ",tb2.kategori06 as tb2_kategori06"
        strSQL &= ",tb2.naiyou07 as tb2_naiyou07"
        strSQL &= ",tb2.youshiki07 as tb2_youshiki07"
        strSQL &= ",tb2.koumoku07 as tb2_koumoku07"
        strSQL &= ",tb2.kategori07 as tb2_kategori07"
        strSQL &= ",tb2.naiyou08 as tb2_naiyou08"
        strSQL &= ",tb2.youshiki08 as tb2_youshiki08"
        strSQL &= ",tb2.koumoku08 as tb2_koumoku08"
        strSQL &= ",tb2.kategori08 as tb2_kategori08"
        strSQL &= ",tb2.naiyou09 as tb2_naiyou09"
        strSQL &= ",tb2.youshiki09 as tb2_youshiki09"
        strSQL &= ",tb2.koumoku09 as tb2_koumoku09"
        strSQL &= ",tb2.kategori09 as tb2_kategori09"
        strSQL &= ",tb2.naiyou10 as tb2_naiyou10"
        strSQL &= ",tb2.youshiki10 as tb2_youshiki10"
        strSQL &= ",tb2.koumoku10 as tb2_koumoku10"
        strSQL &= ",tb2.kategori10 as tb2_kategori10"
        strSQL &= ",tb2.naiyou11 as tb2_naiyou11"
        strSQL &= ",tb2.youshiki11 as tb2_youshiki11"
        strSQL &= ",tb2.koumoku11 as tb2_koumoku11"
        strSQL &= ",tb2.kategori11 as tb2_kategori11"
        strSQL &= ",tb2.naiyou12 as tb2_naiyou12"
        strSQL &= ",tb2.youshiki12 as tb2_youshiki12"
        strSQL &= ",tb2.koumoku12 as tb2_koumoku12"
        strSQL &= ",tb2.kategori12 as tb2_kategori12"
        strSQL &= ",tb2.naiyou13 as tb2_naiyou13"
        strSQL &= ",tb2.youshiki13 as tb2_youshiki13"
        strSQL &= ",tb2.koumoku13 as tb2_koumoku13"
        strSQL &= ",tb2.kategori13 as tb2_kategori13"
        strSQL &= ",tb2.naiyou14 as tb2_naiyou14"
        strSQL &= ",tb2.youshiki14 as tb2_youshiki14"
        strSQL &= ",tb2.koumoku14 as tb2_koumoku14"
        strSQL &= ",tb2.kategori14 as tb2_kategori14"
        strSQL &= ",tb2.naiyou15 as tb2_naiyou15"
        strSQL &= ",tb2.youshiki15 as tb2_youshiki15"
        strSQL &= ",tb2.koumoku15 as tb2_koumoku15"
        strSQL &= ",tb2.kategori15 as tb2_kategori15"

        strSQL &= ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL &= ",tb2.UPDCHK as tb2_UPDCHK"

        strSQL &= " from 状況F as tb1"
        ' The inner join needs TUKI, TCD, HCD and FLG to match, so a status row with no correction
        ' row for the same FLG yields no result.
        strSQL &= " inner join 訂正報 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.FLG =  tb2.FLG"
        ' The month is quoted as text, while the two numbers are appended unquoted as integers.
        strSQL &= "  where tb1.TUKI = '" & gﾈﾝｹﾞﾂ & "' "
        strSQL &= " and  tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL &= " and  tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL &= ";"

        Return strSQL
    End Function

    ''' <summary>
    ''' Copies one reader row into the hidden controls and always returns True. A null column
    ''' becomes "" for text-like fields and "0" for numeric ones. The "{0:0}" format rounds to an
    ''' integer, for example 1.0 to "1". The "{0:00}" format pads to two digits, for example 7 to
    ''' "07". The print value is written to the check box's Text, which is its label, not its
    ''' Checked state.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        印刷F.Text = IIf(Not IsDBNull(Rd("tb1_印刷F")), Rd("tb1_印刷F"), "")
        ﾁｪｯｸ未F.Text = IIf(Not IsDBNull(Rd("tb1_ﾁｪｯｸ未F")), String.Format("{0:0}", Rd("tb1_ﾁｪｯｸ未F")), "0")
        完了F.Text = IIf(Not IsDBNull(Rd("tb1_完了F")), String.Format("{0:0}", Rd("tb1_完了F")), "0")
        ﾌﾛｯﾋﾟｨF.Text = IIf(Not IsDBNull(Rd("tb1_ﾌﾛｯﾋﾟｨF")), String.Format("{0:0}", Rd("tb1_ﾌﾛｯﾋﾟｨF")), "0")
        ﾁｪｯｸ日付.Text = IIf(Not IsDBNull(Rd("tb1_ﾁｪｯｸ日付")), Rd("tb1_ﾁｪｯｸ日付"), "")
        ﾁｪｯｸ時間.Text = IIf(Not IsDBNull(Rd("tb1_ﾁｪｯｸ時間")), String.Format("{0:H0M0S0}", Rd("tb1_ﾁｪｯｸ時間")), "0")
        訂正日.Text = IIf(Not IsDBNull(Rd("tb2_niti")), Rd("tb2_niti"), "")
        訂正時間.Text = IIf(Not IsDBNull(Rd("tb2_jikan")), Rd("tb2_jikan"), "")
        訂正報年月.Text = IIf(Not IsDBNull(Rd("tb2_nengetu")), Rd("tb2_nengetu"), "")
        訂正報TCD.Text = IIf(Not IsDBNull(Rd("tb2_TCD")), String.Format("{0:00}", Rd("tb2_TCD")), "0")
        訂正報HCD.Text = IIf(Not IsDBNull(Rd("tb2_HCD")), String.Format("{0:00}", Rd("tb2_HCD")), "0")
        FLG.Text = IIf(Not IsDBNull(Rd("tb2_FLG")), String.Format("{0:0}", Rd("tb2_FLG")), "0")

        Return True
    End Function

    ''' <summary>
    ''' Counts rows whose form type is not blank. Only zero versus non-zero matters, so this returns
    ''' True as soon as any row from 01 to 15 has a form type.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim mID As Integer = 0
        For I As Integer = 1 To 15
            Dim ddl1 As DropDownList = Me.Page.FindControl("youshiki" & I.ToString("00"))
            If ddl1.Text <> "" Then
                mID += 1
            End If
        Next
        If mID = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds the INSERT column list and VALUES list with two loops over the same test, so they
    ''' stay in step. Example: if only rows 02 and 05 have a form type, the columns are niti, jikan,
    ''' nengetu, tcd, hcd, then youshiki, koumoku, kategori and naiyou for 02 and for 05, then flg.
    ''' That is 14 columns, matched by 14 values.
    ''' </summary>
    Private Function Sql_Insert_Set(ByVal pNow As Date) As String
        Dim strSQL As String = ""


        '発行枚数
        strSQL = "INSERT INTO 訂正報 ("
        strSQL &= " niti"
        strSQL &= ",jikan"
        strSQL &= ",nengetu"
        strSQL &= ",tcd"
        strSQL &= ",hcd"
        For I As Integer = 1 To 15
            Dim ddl1 As DropDownList = Me.Page.FindControl("youshiki" & I.ToString("00"))
            ' Only the form type decides whether a row is stored. Its item, category and content
            ' go in even when blank.
            If ddl1.Text <> "" Then
                strSQL &= ",youshiki" & I.ToString("00")
                strSQL &= ",koumoku" & I.ToString("00")
                strSQL &= ",kategori" & I.ToString("00")
                strSQL &= ",naiyou" & I.ToString("00")
            End If
        Next

        strSQL &= ",flg"

        strSQL &= ")"
        strSQL &= " VALUES("
        ' In these custom formats "/" and ":" are culture separators, so the stored text follows
        ' the server's culture settings.
        strSQL &= " '" & pNow.ToString("yyyy/MM/dd") & "'"
        strSQL &= ",'" & pNow.ToString("HH:mm:ss") & "'"
        ' The Date is joined to the string using VB's default text conversion, the same as in the
        ' WHERE clauses of the select and update.
        strSQL &= ",'" & gﾈﾝｹﾞﾂ & "'"
        strSQL &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        For I As Integer = 1 To 15
            Dim ddl1 As DropDownList = Me.Page.FindControl("youshiki" & I.ToString("00"))
            If ddl1.Text <> "" Then
                strSQL &= ",'" & cm.SanitizeSQL(ddl1.Text) & "'"
                Dim tb1 As TextBox = Me.Page.FindControl("koumoku" & I.ToString("00"))
                strSQL &= ",'" & cm.SanitizeSQL(tb1.Text) & "'"
                Dim ddl2 As DropDownList = Me.Page.FindControl("kategori" & I.ToString("00"))
                strSQL &= ",'" & cm.SanitizeSQL(ddl2.Text) & "'"
                Dim tb2 As TextBox = Me.Page.FindControl("naiyou" & I.ToString("00"))
                Dim wTXT As String = tb2.Text
                ' CR and LF are removed so a multi-line note becomes one line, for example "a" CR
                ' LF "b" becomes "ab". This happens before SanitizeSQL.
                wTXT = wTXT.Replace(vbCr, "").Replace(vbLf, "")
                strSQL &= ",'" & cm.SanitizeSQL(wTXT) & "'"
            End If
        Next
        ' flg is always 0 for rows inserted here, matching the ",flg" column added after the row
        ' loop.
        strSQL &= ",0"
        strSQL &= ");"

        Return strSQL

    End Function

    ''' <summary>
    ''' Marks the period's status row as printed and as floppy done, and stamps the check date and
    ''' time with the same pNow as the insert. Only rows with DIV = 'G' for the session's month,
    ''' prefecture and insurer are changed.
    ''' </summary>
    Private Function Sql_Update_Set(ByVal pNow As Date) As String
        Dim strSQL As String = ""
        '基本情報更新
        strSQL = "UPDATE 状況F SET "
        strSQL &= " 印刷F = '1'"
        strSQL &= ",ﾌﾛｯﾋﾟｨF =  '1'"
        strSQL &= ",ﾁｪｯｸ日付 = '" & pNow.ToString("yyyy/MM/dd") & "'"
        strSQL &= ",ﾁｪｯｸ時間 = '" & pNow.ToString("HH:mm:ss") & "'"
        strSQL &= "  where TUKI = '" & gﾈﾝｹﾞﾂ & "' "
        strSQL &= " and  TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL &= " and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL &= " and  DIV = 'G'"

        strSQL &= ";"
        Return strSQL
    End Function

    ''' <summary>
    ''' Saves and leaves the page. The insert is built only when some row has a form type, and the
    ''' update only when the print box is ticked. If neither applies, the database is not touched,
    ''' but the page still redirects.
    ''' </summary>
    Protected Sub 終了ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ボタン.Click
        Dim strSQL1 As String = ""
        Dim strSQL2 As String = ""
        Dim cn As New OdbcDbIf
        Dim rtn_flg As Boolean = False
        ' Taken once so that the inserted niti and jikan match the ﾁｪｯｸ日付 and ﾁｪｯｸ時間 written by
        ' the update.
        Dim wNow As Date = Date.Now
        If Gamen_Check() = True Then
            strSQL1 = Sql_Insert_Set(wNow)
        End If
        If 印刷F.Checked Then
            strSQL2 = Sql_Update_Set(wNow)
        End If

        Try
            ' Both statements share one transaction, so if the update fails, the insert is rolled
            ' back as well.
            If strSQL1 <> "" Or strSQL2 <> "" Then
                cn.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Set only after Connect succeeds, so the Catch rolls back only a live connection.
                ' It is cleared after commit so that a later exception cannot try to roll back a
                ' finished transaction.
                rtn_flg = True
                cn.BeginTransaction()
                If strSQL1 <> "" Then
                    cn.ExecuteSql(strSQL1, -1)
                End If
                If strSQL2 <> "" Then
                    cn.ExecuteSql(strSQL2, -1)
                End If
                cn.CommitTransaction()
                cn.Disconnect()
                rtn_flg = False
            End If
            ' Response.Redirect ends the request by raising ThreadAbortException. That exception
            ' is caught and rethrown below so the general handler does not report a redirect as a
            ' save error.
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' On failure, the user stays on the page with the entered values intact and sees the
            ' exception message.
            If rtn_flg Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            JMsgBox("訂正報登録", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens pName in a new 900×750 window through a startup script. The key is a random 0 to 99998
    ''' number padded to five digits, for example 42 becomes "Key00042". ASP.NET ignores a second
    ''' script with the same type and key, so different keys let several calls in one response each
    ''' register their script.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rnd As New Random()
        ClientScript.RegisterStartupScript(Me.[GetType](), "Key" + rnd.Next(99999).ToString("00000"), "<script type='text/javascript'>" + "window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" + "</script>")
    End Sub

    ''' <summary>
    ''' Writes a JavaScript alert straight into the response, so it comes before the page markup.
    ''' Removing CR, LF and both quote characters from pMsg2 keeps the message inside the
    ''' single-quoted literal, for example "it's" becomes "its". The "\n" is a JavaScript escape
    ''' that splits the title and message onto two lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        msg = "<script language=javascript>"
        msg += "alert('" + pMsg1 + "\n" + pMsg2 + "');"
        msg += "<" & "/script>"
        Response.Write(msg)
    End Sub
End Class
