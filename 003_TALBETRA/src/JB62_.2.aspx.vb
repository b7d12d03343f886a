' Shows one row of table JB06012, picked by the year, TCD and HCD keys held in the session
' parameters, as a form of text boxes. It lets the user edit the input figures and recalculates
' the read-only totals from them. The changes are written back with an UPDATE that only succeeds
' if the row's UPDCHK token still equals the one read at load time. On first load, Page_Load calls
' Data_Set, which builds its query with Sql_Select_Set and fills the boxes through Gamen_Set. The
' register button runs Gamen_Check and then Data_Update, which builds its statement with
' Sql_Update_Set_01. The UPDCHK tokens are kept in gupdchk and carried across postbacks in
' Session("UpdChk").
Imports System.Data.Odbc
Imports System.Web.UI.WebControls


Partial Public Class JB62画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' User id taken from the session parameters; it is only passed to cm.Log_Put when the page is
    ''' left.
    ''' </summary>
    Dim guserid As String

    ''' <summary>
    ''' Key values copied from the session on every request. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ
    ''' form the WHERE clause of both the SELECT and the UPDATE, so the row that is saved is always
    ''' the one that was read.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

    ''' <summary>
    ''' Concurrency tokens. Index 0 holds the new UPDCHK value written by an update, and index 1
    ''' holds the value the row must still carry for the update to match. Only these two slots are
    ''' used in this class.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Shared helper used for the era-year heading, the master-table lookup and the audit log.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs on every request. It restores the parameters and the update tokens first, because the
    ''' button handlers on postback depend on them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without the session parameter block the page cannot key its query, so the user is sent
        ' back to login. Response.Redirect ends the response, so the code below does not run in
        ' that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid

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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' The token read by Gamen_Set on first load, or written after a successful save, comes
        ' back from the session here. Without this, gupdchk(1) would be empty on postback and the
        ' UPDATE's UPDCHK condition would not match the stored row.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If


        ' Control setup and data loading happen only on the first request. On postbacks the values
        ' come from view state and from what the user typed.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When pm.gLock is 1 the screen is view-only. The save button is hidden and the back
            ' button no longer asks for confirmation; 戻るボタン_Click also redirects straight away in
            ' this case.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""  '20170531
            End If

            ' NENDO stays hidden but its text is still written into the UPDATE's SET clause.
            NENDO.ReadOnly = True
            NENDO.Visible = False

            ' Read-only boxes hold values that Gamen_Check derives from the editable ones. The
            ' user never types them, and they are recalculated before every save.
            JB0017.ReadOnly = True
            JB0018.ReadOnly = True


            Text001.Visible = False

            JB0027.ReadOnly = True
            JB0028.ReadOnly = True
            JB0031.ReadOnly = True
            JB0032.ReadOnly = True
            JB0034.ReadOnly = True
            JB0035.ReadOnly = True
            JB0036.ReadOnly = True
            JB0037.ReadOnly = True
            JB0038.ReadOnly = True

            Text002.Visible = False




            JB0041.ReadOnly = True
            JB0051.ReadOnly = True
            JB0061.ReadOnly = True

            JB0076.ReadOnly = True
            JB0077.ReadOnly = True
            JB0078.ReadOnly = True

            Text003.Visible = False

            JB0086.ReadOnly = True
            JB0087.ReadOnly = True
            JB0088.ReadOnly = True

            JB0091.ReadOnly = True
            JB0093.ReadOnly = True
            JB0094.ReadOnly = True
            JB0095.ReadOnly = True
            JB0096.ReadOnly = True
            JB0097.ReadOnly = True
            JB0098.ReadOnly = True


            Text004.Visible = False

            HCD.Visible = False

            ' Selecting the whole content on focus lets a typed number replace the old one instead
            ' of being appended to it.
            JB0014.Attributes.Add("onfocus", "this.select();")
            JB0015.Attributes.Add("onfocus", "this.select();")
            JB0016.Attributes.Add("onfocus", "this.select();")
            JB0017.Attributes.Add("onfocus", "this.select();")
            JB0018.Attributes.Add("onfocus", "this.select();")
            Text001.Attributes.Add("onfocus", "this.select();")
            JB0021.Attributes.Add("onfocus", "this.select();")
            JB0022.Attributes.Add("onfocus", "this.select();")
            JB0024.Attributes.Add("onfocus", "this.select();")
            JB0025.Attributes.Add("onfocus", "this.select();")
            JB0026.Attributes.Add("onfocus", "this.select();")
            JB0027.Attributes.Add("onfocus", "this.select();")
            JB0028.Attributes.Add("onfocus", "this.select();")
            JB0031.Attributes.Add("onfocus", "this.select();")
            JB0032.Attributes.Add("onfocus", "this.select();")
            JB0034.Attributes.Add("onfocus", "this.select();")
            JB0035.Attributes.Add("onfocus", "this.select();")
            JB0036.Attributes.Add("onfocus", "this.select();")
            JB0037.Attributes.Add("onfocus", "this.select();")
            JB0038.Attributes.Add("onfocus", "this.select();")
            Text002.Attributes.Add("onfocus", "this.select();")
            JB0041.Attributes.Add("onfocus", "this.select();")
            JB0051.Attributes.Add("onfocus", "this.select();")
            JB0061.Attributes.Add("onfocus", "this.select();")
            JB0073.Attributes.Add("onfocus", "this.select();")
            JB0074.Attributes.Add("onfocus", "this.select();")
            JB0075.Attributes.Add("onfocus", "this.select();")
            JB0076.Attributes.Add("onfocus", "this.select();")
            JB0077.Attributes.Add("onfocus", "this.select();")
            JB0078.Attributes.Add("onfocus", "this.select();")
            Text003.Attributes.Add("onfocus", "this.select();")
            JB0081.Attributes.Add("onfocus", "this.select();")
            JB0083.Attributes.Add("onfocus", "this.select();")
            JB0084.Attributes.Add("onfocus", "this.select();")
            JB0085.Attributes.Add("onfocus", "this.select();")
            JB0086.Attributes.Add("onfocus", "this.select();")
            JB0087.Attributes.Add("onfocus", "this.select();")
            JB0088.Attributes.Add("onfocus", "this.select();")
            JB0091.Attributes.Add("onfocus", "this.select();")
            JB0093.Attributes.Add("onfocus", "this.select();")
            JB0094.Attributes.Add("onfocus", "this.select();")
            JB0095.Attributes.Add("onfocus", "this.select();")
            JB0096.Attributes.Add("onfocus", "this.select();")
            JB0097.Attributes.Add("onfocus", "this.select();")
            JB0098.Attributes.Add("onfocus", "this.select();")
            Text004.Attributes.Add("onfocus", "this.select();")

            ' Default used when Data_Set finds no row; Gamen_Set overwrites it when a row exists.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")

            ' Zero-padded to three digits, for example 5 becomes "005".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　高額療養費平均給付率算出用集計表（その２）"


            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The prefecture name comes from the master lookup on TCD. The suffix depends only on
            ' whether gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 999; every other value, including 0 and 888, gets the second
            ' suffix.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "") & IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, "（市町村計）", "（組 合 計）")

            ' Must run after the header setup and before the focus search, so the boxes already
            ' hold their loaded values.
            Data_Set()

            ' Searches two levels of the control tree for a visible, editable TextBox and focuses
            ' it. The checks are late-bound on Object. Exit For leaves only the inner loop, so
            ' each top-level container that holds such a box calls Focus again, and the last call
            ' wins.
            For Each objCtrl01 In Me.Page.Controls
                For Each objCtrl02 In objCtrl01.Controls
                    If objCtrl02.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If objCtrl02.Visible = True And objCtrl02.ReadOnly = False Then
                            objCtrl02.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the query ran, even if no row matched; in that case the boxes keep their
    ''' defaults and no token is read from the database. On any exception it shows an alert and
    ''' returns False. The reader and the connection are released in Finally in both cases.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim cn As OdbcDbIf = New OdbcDbIf
        Data_Set = False

        '-- SQL WHERE 条件
        strSQL = Sql_Select_Set()
        Try
            'ﾃﾞｰﾀﾍﾞｰｽOPEN
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            'SQL実行
            dr = cn.ExecuteSql2(strSQL, -1)
            '読込データあり
            If dr.HasRows Then

                'read
                dr.Read()
                '画面セット 
                Call Gamen_Set(dr)
            End If
            ' Reached only when connecting, executing and filling the screen all succeeded.
            Data_Set = True
        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
            'ﾃﾞｰﾀﾍﾞｰｽCLOSE
            cn.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Writes the screen values in one transaction and swaps the concurrency token. It returns
    ''' False, after rolling back and alerting, if the row was changed by someone else or any step
    ''' throws.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim cn As OdbcDbIf = New OdbcDbIf
        Dim BeginFlg As Boolean = False
        Data_Update = False

        'チェックキー
        Dim dtToday As DateTime = DateTime.Now                      '現在日付・時刻
        ' The new token is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by three millisecond
        ' digits, 22 characters in all. Cutting it to 20 keeps only the first millisecond digit,
        ' so the token resolves to a tenth of a second.
        gupdchk(0) = dtToday.ToString("yyyy/MM/dd HH:mm:ss") & dtToday.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'ﾃﾞｰﾀﾍﾞｰｽOPEN
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is set after Connect but before BeginTransaction. A failed connect skips
            ' the rollback, while a failure from BeginTransaction onward still triggers it.
            BeginFlg = True
            'BEGIN TRANSACTION
            cn.BeginTransaction()

            'Update_001
            strSQL = Sql_Update_Set_01()
            ' Zero affected rows means no row has the expected UPDCHK value, for example because
            ' another user saved first and changed it. The exception routes to the rollback in
            ' Catch.
            If cn.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'COMMIT
            cn.CommitTransaction()
            'ﾃﾞｰﾀﾍﾞｰｽCLOSE
            cn.Disconnect()
            'ｾｯｼｮﾝに退避
            gupdchk(1) = gupdchk(0)
            ' After a commit the token just written becomes the expected one. A second save from
            ' the same screen therefore matches the row this save left behind.
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception

            ' Rollback and disconnect are attempted only once the connection was opened.
            If BeginFlg = True Then
                cn.RollbackTransaction()

                'ﾃﾞｰﾀﾍﾞｰｽCLOSE
                cn.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Selects every stored field, aliased with a tb1_ prefix that Gamen_Set reads by name, for the
    ''' single row matching the year, TCD and HCD keys. gﾈﾝﾄﾞ is turned into text by VB's
    ''' Date-to-String conversion, the same way as in Sql_Update_Set_01, so both statements address
    ''' the same row.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.JB0014 as tb1_JB0014"
        strSQL += ",tb1.JB0015 as tb1_JB0015"
        strSQL += ",tb1.JB0016 as tb1_JB0016"
        strSQL += ",tb1.JB0021 as tb1_JB0021"
        strSQL += ",tb1.JB0022 as tb1_JB0022"
        strSQL += ",tb1.JB0024 as tb1_JB0024"
        strSQL += ",tb1.JB0025 as tb1_JB0025"
        strSQL += ",tb1.JB0026 as tb1_JB0026"
        strSQL += ",tb1.JB0073 as tb1_JB0073"
        strSQL += ",tb1.JB0074 as tb1_JB0074"
        strSQL += ",tb1.JB0075 as tb1_JB0075"
        strSQL += ",tb1.JB0081 as tb1_JB0081"
        strSQL += ",tb1.JB0083 as tb1_JB0083"
        strSQL += ",tb1.JB0084 as tb1_JB0084"
        strSQL += ",tb1.JB0085 as tb1_JB0085"


        strSQL += ",tb1.JB0017 as tb1_JB0017"
        strSQL += ",tb1.JB0018 as tb1_JB0018"
        strSQL += ",tb1.JB0027 as tb1_JB0027"
        strSQL += ",tb1.JB0028 as tb1_JB0028"
        strSQL += ",tb1.JB0031 as tb1_JB0031"
        strSQL += ",tb1.JB0032 as tb1_JB0032"
        strSQL += ",tb1.JB0034 as tb1_JB0034"
        strSQL += ",tb1.JB0035 as tb1_JB0035"
        strSQL += ",tb1.JB0036 as tb1_JB0036"
        strSQL += ",tb1.JB0037 as tb1_JB0037"
        strSQL += ",tb1.JB0038 as tb1_JB0038"
        strSQL += ",tb1.JB0041 as tb1_JB0041"
        strSQL += ",tb1.JB0051 as tb1_JB0051"
        strSQL += ",tb1.JB0061 as tb1_JB0061"
        strSQL += ",tb1.JB0076 as tb1_JB0076"
        strSQL += ",tb1.JB0077 as tb1_JB0077"
        strSQL += ",tb1.JB0078 as tb1_JB0078"

        strSQL += ",tb1.JB0086 as tb1_JB0086"
        strSQL += ",tb1.JB0087 as tb1_JB0087"
        strSQL += ",tb1.JB0088 as tb1_JB0088"
        strSQL += ",tb1.JB0091 as tb1_JB0091"
        strSQL += ",tb1.JB0093 as tb1_JB0093"
        strSQL += ",tb1.JB0094 as tb1_JB0094"
        strSQL += ",tb1.JB0095 as tb1_JB0095"
        strSQL += ",tb1.JB0096 as tb1_JB0096"
        strSQL += ",tb1.JB0097 as tb1_JB0097"
        strSQL += ",tb1.JB0098 as tb1_JB0098"

        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += " from JB06012 as tb1"
        strSQL += " " & " where " & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL += ";"
        Return strSQL
    End Function
    ''' <summary>
    ''' Copies the current reader row into the boxes and records its token. A null numeric column
    ''' shows as "0" and a null NENDO as empty. Numbers get thousands separators, for example
    ''' 1234567 becomes "1,234,567". The "##0" tail of the format keeps a single 0 for zero values.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' ---NENDO(OBJ/TB1)
        NENDO.Text = IIf(IsDBNull(Rd("tb1_NENDO")) = False, Rd("tb1_NENDO"), "")

        JB0014.Text = IIf(IsDBNull(Rd("tb1_JB0014")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0014")), "0")

        JB0015.Text = IIf(IsDBNull(Rd("tb1_JB0015")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0015")), "0")

        JB0016.Text = IIf(IsDBNull(Rd("tb1_JB0016")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0016")), "0")

        JB0017.Text = IIf(IsDBNull(Rd("tb1_JB0017")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0017")), "0")
        JB0018.Text = IIf(IsDBNull(Rd("tb1_JB0018")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0018")), "0")


        JB0021.Text = IIf(IsDBNull(Rd("tb1_JB0021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0021")), "0")

        JB0022.Text = IIf(IsDBNull(Rd("tb1_JB0022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0022")), "0")
        JB0024.Text = IIf(IsDBNull(Rd("tb1_JB0024")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0024")), "0")
        JB0025.Text = IIf(IsDBNull(Rd("tb1_JB0025")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0025")), "0")
        JB0026.Text = IIf(IsDBNull(Rd("tb1_JB0026")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0026")), "0")

        JB0027.Text = IIf(IsDBNull(Rd("tb1_JB0027")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0027")), "0")
        JB0028.Text = IIf(IsDBNull(Rd("tb1_JB0028")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0028")), "0")
        JB0031.Text = IIf(IsDBNull(Rd("tb1_JB0031")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0031")), "0")
        JB0032.Text = IIf(IsDBNull(Rd("tb1_JB0032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0032")), "0")
        JB0034.Text = IIf(IsDBNull(Rd("tb1_JB0034")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0034")), "0")
        JB0035.Text = IIf(IsDBNull(Rd("tb1_JB0035")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0035")), "0")
        JB0036.Text = IIf(IsDBNull(Rd("tb1_JB0036")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0036")), "0")
        JB0037.Text = IIf(IsDBNull(Rd("tb1_JB0037")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0037")), "0")
        JB0038.Text = IIf(IsDBNull(Rd("tb1_JB0038")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0038")), "0")


        JB0041.Text = IIf(IsDBNull(Rd("tb1_JB0041")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0041")), "0")
        JB0051.Text = IIf(IsDBNull(Rd("tb1_JB0051")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0051")), "0")
        JB0061.Text = IIf(IsDBNull(Rd("tb1_JB0061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0061")), "0")


        JB0073.Text = IIf(IsDBNull(Rd("tb1_JB0073")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0073")), "0")
        JB0074.Text = IIf(IsDBNull(Rd("tb1_JB0074")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0074")), "0")
        JB0075.Text = IIf(IsDBNull(Rd("tb1_JB0075")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0075")), "0")
        JB0076.Text = IIf(IsDBNull(Rd("tb1_JB0076")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0076")), "0")
        JB0077.Text = IIf(IsDBNull(Rd("tb1_JB0077")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0077")), "0")
        JB0078.Text = IIf(IsDBNull(Rd("tb1_JB0078")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0078")), "0")


        JB0081.Text = IIf(IsDBNull(Rd("tb1_JB0081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0081")), "0")
        JB0083.Text = IIf(IsDBNull(Rd("tb1_JB0083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0083")), "0")
        JB0084.Text = IIf(IsDBNull(Rd("tb1_JB0084")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0084")), "0")
        JB0085.Text = IIf(IsDBNull(Rd("tb1_JB0085")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0085")), "0")

        JB0086.Text = IIf(IsDBNull(Rd("tb1_JB0086")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0086")), "0")
        JB0087.Text = IIf(IsDBNull(Rd("tb1_JB0087")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0087")), "0")
        JB0088.Text = IIf(IsDBNull(Rd("tb1_JB0088")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0088")), "0")

        JB0091.Text = IIf(IsDBNull(Rd("tb1_JB0091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0091")), "0")
        JB0093.Text = IIf(IsDBNull(Rd("tb1_JB0093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0093")), "0")
        JB0094.Text = IIf(IsDBNull(Rd("tb1_JB0094")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0094")), "0")
        JB0095.Text = IIf(IsDBNull(Rd("tb1_JB0095")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0095")), "0")
        JB0096.Text = IIf(IsDBNull(Rd("tb1_JB0096")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0096")), "0")
        JB0097.Text = IIf(IsDBNull(Rd("tb1_JB0097")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0097")), "0")
        JB0098.Text = IIf(IsDBNull(Rd("tb1_JB0098")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0098")), "0")

        ' ---TCD(TB1)
        TCD.Text = IIf(IsDBNull(Rd("tb1_TCD")) = False, String.Format("{0:00}", Rd("tb1_TCD")), "0")

        ' ---UPDCHK(TB1)

        gupdchk(0) = ""
        ' Read without a null check. Together with the cleared gupdchk(0), it is saved in the
        ' session so that later postbacks can match the row's current UPDCHK.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk
        Return True
    End Function
    ''' <summary>
    ''' Normalizes and validates every editable box, then recomputes the read-only totals from them.
    ''' Full-width characters are narrowed before parsing. An unparsable box is reset to "0" and
    ''' remembered if it is the first bad one; the checks continue, so the totals below are still
    ''' recalculated with 0 in its place. Returns False after an alert and focusing the first bad
    ''' box, and True otherwise.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim bChk As Boolean = False
        Dim objFocus As TextBox = Nothing
        Gamen_Check = False

        JB0014.Text = StrConv(JB0014.Text, vbNarrow)
        If Not Decimal.TryParse(JB0014.Text, Nothing) Then
            JB0014.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0014, TextBox)
            End If
        Else
            ' Reformatting rounds any fraction away, for example 12.5 becomes "13", so the saved
            ' value is the rounded one. Decimal.Parse below accepts the thousands separators this
            ' format adds.
            JB0014.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0014.Text))
        End If


        JB0015.Text = StrConv(JB0015.Text, vbNarrow)
        If Not Decimal.TryParse(JB0015.Text, Nothing) Then
            JB0015.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0015, TextBox)
            End If
        Else
            JB0015.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0015.Text))
        End If

        JB0016.Text = StrConv(JB0016.Text, vbNarrow)
        If Not Decimal.TryParse(JB0016.Text, Nothing) Then
            JB0016.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0016, TextBox)
            End If
        Else
            JB0016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0016.Text))
        End If


        JB0021.Text = StrConv(JB0021.Text, vbNarrow)
        If Not Decimal.TryParse(JB0021.Text, Nothing) Then
            JB0021.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0021, TextBox)
            End If
        Else
            JB0021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0021.Text))
        End If

        JB0022.Text = StrConv(JB0022.Text, vbNarrow)
        If Not Decimal.TryParse(JB0022.Text, Nothing) Then
            JB0022.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0022, TextBox)
            End If
        Else
            JB0022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0022.Text))
        End If

        JB0024.Text = StrConv(JB0024.Text, vbNarrow)
        If Not Decimal.TryParse(JB0024.Text, Nothing) Then
            JB0024.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0024, TextBox)
            End If
        Else
            JB0024.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0024.Text))
        End If

        JB0025.Text = StrConv(JB0025.Text, vbNarrow)
        If Not Decimal.TryParse(JB0025.Text, Nothing) Then
            JB0025.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0025, TextBox)
            End If
        Else
            JB0025.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0025.Text))
        End If

        JB0026.Text = StrConv(JB0026.Text, vbNarrow)
        If Not Decimal.TryParse(JB0026.Text, Nothing) Then
            JB0026.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0026, TextBox)
            End If
        Else
            JB0026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0026.Text))
        End If

        JB0073.Text = StrConv(JB0073.Text, vbNarrow)
        If Not Decimal.TryParse(JB0073.Text, Nothing) Then
            JB0073.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0073, TextBox)
            End If
        Else
            JB0073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0073.Text))
        End If

        JB0074.Text = StrConv(JB0074.Text, vbNarrow)
        If Not Decimal.TryParse(JB0074.Text, Nothing) Then
            JB0074.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0074, TextBox)
            End If
        Else
            JB0074.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0074.Text))
        End If

        JB0075.Text = StrConv(JB0075.Text, vbNarrow)
        If Not Decimal.TryParse(JB0075.Text, Nothing) Then
            JB0075.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0075, TextBox)
            End If
        Else
            JB0075.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0075.Text))
        End If


        JB0081.Text = StrConv(JB0081.Text, vbNarrow)
        If Not Decimal.TryParse(JB0081.Text, Nothing) Then
            JB0081.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0081, TextBox)
            End If
        Else
            JB0081.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0081.Text))
        End If

        JB0083.Text = StrConv(JB0083.Text, vbNarrow)
        If Not Decimal.TryParse(JB0083.Text, Nothing) Then
            JB0083.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0083, TextBox)
            End If
        Else
            JB0083.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0083.Text))
        End If

        JB0084.Text = StrConv(JB0084.Text, vbNarrow)
        If Not Decimal.TryParse(JB0084.Text, Nothing) Then
            JB0084.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0084, TextBox)
            End If
        Else
            JB0084.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0084.Text))
        End If


        JB0085.Text = StrConv(JB0085.Text, vbNarrow)
        If Not Decimal.TryParse(JB0085.Text, Nothing) Then
            JB0085.Text = 0
            If bChk = False Then
                bChk = True
                objFocus = CType(JB0085, TextBox)
            End If
        Else
            JB0085.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0085.Text))
        End If

        ' The order of the derived values matters. JB0017/JB0018, JB0027/JB0028, JB0041/JB0051,
        ' JB0076-JB0078 and JB0086-JB0088 must be set before the sums that read them back from
        ' their boxes.
        JB0017.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0014.Text))
        JB0018.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0015.Text))


        ' Example: JB0022 = 1,000 and JB0024 = 250 give JB0027 = 1,250.
        JB0027.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0022.Text) + Decimal.Parse(JB0024.Text))
        JB0028.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0025.Text))

        JB0031.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0021.Text))
        JB0032.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0022.Text))
        ' Example: JB0014 = 100 and JB0024 = 250 give JB0034 = 350.
        JB0034.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0014.Text) + Decimal.Parse(JB0024.Text))
        JB0035.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0015.Text) + Decimal.Parse(JB0025.Text))
        JB0036.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0016.Text) + Decimal.Parse(JB0026.Text))
        ' Uses the values just written to JB0017 and JB0027. If the order of these lines changed,
        ' the sum would be built from the previous request's totals.
        JB0037.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0017.Text) + Decimal.Parse(JB0027.Text))
        JB0038.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0018.Text) + Decimal.Parse(JB0028.Text))

        JB0041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0016.Text))
        JB0051.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0026.Text))
        ' Sum of the two lines above, for example 300 + 200 gives 500.
        JB0061.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0041.Text) + Decimal.Parse(JB0051.Text))


        JB0076.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0073.Text))
        JB0077.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0074.Text))
        JB0078.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0075.Text))


        JB0086.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0081.Text) + Decimal.Parse(JB0083.Text))
        JB0087.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0084.Text))
        JB0088.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0085.Text))

        JB0091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0081.Text))
        JB0093.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0073.Text) + Decimal.Parse(JB0083.Text))
        JB0094.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0074.Text) + Decimal.Parse(JB0084.Text))
        JB0095.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0075.Text) + Decimal.Parse(JB0085.Text))
        ' Adds JB0076 and JB0086, both computed a few lines earlier in this method.
        JB0096.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0076.Text) + Decimal.Parse(JB0086.Text))
        JB0097.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0077.Text) + Decimal.Parse(JB0087.Text))
        JB0098.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0078.Text) + Decimal.Parse(JB0088.Text))

        ' The totals are already on screen even when the check fails, but nothing is saved because
        ' the click handler stops on False.
        If bChk = True Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            objFocus.Focus()
            Exit Function
        End If

        Return True
    End Function
    ''' <summary>
    ''' Builds the UPDATE from the current box texts. Each Decimal.Parse(...).ToString drops the
    ''' separators, for example "1,234" becomes 1234. An empty NENDO is written as null, and single
    ''' quotes in it are doubled. HCD is not in the SET list.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim strSQL As String = "UPDATE JB06012 SET "

        strSQL += " NENDO = " & IIf(NENDO.Text = "", "null", "'" + NENDO.Text.Replace("'", "''") + "'")

        strSQL += ",JB0014 =  " & Decimal.Parse(JB0014.Text).ToString
        strSQL += ",JB0015 =  " & Decimal.Parse(JB0015.Text).ToString
        strSQL += ",JB0016 =  " & Decimal.Parse(JB0016.Text).ToString

        strSQL += ",JB0017 =  " & Decimal.Parse(JB0017.Text).ToString
        strSQL += ",JB0018 =  " & Decimal.Parse(JB0018.Text).ToString

        strSQL += ",JB0021 =  " & Decimal.Parse(JB0021.Text).ToString
        strSQL += ",JB0022 =  " & Decimal.Parse(JB0022.Text).ToString
        strSQL += ",JB0024 =  " & Decimal.Parse(JB0024.Text).ToString
        strSQL += ",JB0025 =  " & Decimal.Parse(JB0025.Text).ToString
        strSQL += ",JB0026 =  " & Decimal.Parse(JB0026.Text).ToString
        strSQL += ",JB0027 =  " & Decimal.Parse(JB0027.Text).ToString
        strSQL += ",JB0028 =  " & Decimal.Parse(JB0028.Text).ToString
        strSQL += ",JB0031 =  " & Decimal.Parse(JB0031.Text).ToString
        strSQL += ",JB0032 =  " & Decimal.Parse(JB0032.Text).ToString
        strSQL += ",JB0034 =  " & Decimal.Parse(JB0034.Text).ToString
        strSQL += ",JB0035 =  " & Decimal.Parse(JB0035.Text).ToString
        strSQL += ",JB0036 =  " & Decimal.Parse(JB0036.Text).ToString
        strSQL += ",JB0037 =  " & Decimal.Parse(JB0037.Text).ToString
        strSQL += ",JB0038 =  " & Decimal.Parse(JB0038.Text).ToString
        strSQL += ",JB0041 =  " & Decimal.Parse(JB0041.Text).ToString
        strSQL += ",JB0051 =  " & Decimal.Parse(JB0051.Text).ToString
        strSQL += ",JB0061 =  " & Decimal.Parse(JB0061.Text).ToString

        strSQL += ",JB0073 =  " & Decimal.Parse(JB0073.Text).ToString
        strSQL += ",JB0074 =  " & Decimal.Parse(JB0074.Text).ToString
        strSQL += ",JB0075 =  " & Decimal.Parse(JB0075.Text).ToString

        strSQL += ",JB0076 =  " & Decimal.Parse(JB0076.Text).ToString
        strSQL += ",JB0077 =  " & Decimal.Parse(JB0077.Text).ToString
        strSQL += ",JB0078 =  " & Decimal.Parse(JB0078.Text).ToString

        strSQL += ",JB0081 =  " & Decimal.Parse(JB0081.Text).ToString
        strSQL += ",JB0083 =  " & Decimal.Parse(JB0083.Text).ToString
        strSQL += ",JB0084 =  " & Decimal.Parse(JB0084.Text).ToString
        strSQL += ",JB0085 =  " & Decimal.Parse(JB0085.Text).ToString
        strSQL += ",JB0086 =  " & Decimal.Parse(JB0086.Text).ToString
        strSQL += ",JB0087 =  " & Decimal.Parse(JB0087.Text).ToString
        strSQL += ",JB0088 =  " & Decimal.Parse(JB0088.Text).ToString

        strSQL += ",JB0091 =  " & Decimal.Parse(JB0091.Text).ToString
        strSQL += ",JB0093 =  " & Decimal.Parse(JB0093.Text).ToString
        strSQL += ",JB0094 =  " & Decimal.Parse(JB0094.Text).ToString
        strSQL += ",JB0095 =  " & Decimal.Parse(JB0095.Text).ToString
        strSQL += ",JB0096 =  " & Decimal.Parse(JB0096.Text).ToString
        strSQL += ",JB0097 =  " & Decimal.Parse(JB0097.Text).ToString
        strSQL += ",JB0098 =  " & Decimal.Parse(JB0098.Text).ToString

        strSQL += ",TCD =  " & Decimal.Parse(TCD.Text).ToString
        ' Writes the new token while the WHERE clause below demands the old one. If another save
        ' changed the row in between, the statement matches nothing and Data_Update raises its
        ' concurrency message.
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"
        ' The row is located with the session key values, not with the TCD box that is also set
        ' above.
        strSQL += " " & " where " & "NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return strSQL
    End Function

    ''' <summary>
    ''' Validation must pass before anything is written. After a successful save the back button's
    ''' confirmation is cleared; OnClientClick is kept in view state, so on the later back click
    ''' 戻るボタン_Click sees the empty value and logs a completed entry.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' Data_Update has already shown its own alert on failure.
        If Data_Update() = False Then Exit Sub

        戻るボタン.OnClientClick = ""
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the document for the year of gﾈﾝﾄﾞ in a new window through a startup script.
        Call Window_Open("PDF/JB60002_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the screen. A locked screen redirects at once; otherwise the handler logs the visit
    ''' and then returns to the menu URL held in gmenu, or to JMENU3.aspx when gmenu is empty.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim objJan As ClsJan

        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If


        Dim strkensa As String = ""

        ' Label for the log entry: 0, 999 and 888 each get their own text, and any other value
        ' leaves it empty.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            strkensa = "都道府県計"
        End If

        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            strkensa = "市町村計"
        End If

        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            strkensa = "組合計"
        End If

        ' An empty OnClientClick at this point means a save succeeded earlier on this screen. In
        ' that case ClsJan.JSK画 runs for the year and prefecture before the completion log;
        ' otherwise the exit is logged as a cancellation.
        If 戻るボタン.OnClientClick = "" Then

            objJan = New ClsJan()

            objJan.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, strkensa, "実績報告", "入力処理　別紙６（２）", "")
        Else
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, strkensa, "実績報告", "入力処理　別紙６（２）（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If


    End Sub
    ''' <summary>
    ''' The script key gets a random number from 0 to 99998, padded to five digits, for example 42
    ''' becomes "Key00042". This lets several windows be registered in one response, because a
    ''' repeated type and key pair would be ignored.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim n As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & n.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 as a browser alert on two lines. pMsg2 loses CR, LF, single and double
    ''' quotes so it fits inside the single-quoted script literal; pMsg1 is inserted as given.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        pMsg2 = pMsg2.Replace(vbCr, "")
        pMsg2 = pMsg2.Replace(vbLf, "")

        pMsg2 = pMsg2.Replace("'", "")

        pMsg2 = pMsg2.Replace("""", "")        'ｺｰﾃｰｼｮﾝ
        ' The fixed key "Mess1" means only the first message registered in a response is shown;
        ' later calls in the same request add nothing.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")


    End Sub
End Class
