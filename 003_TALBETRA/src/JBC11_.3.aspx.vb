' Shows and saves one record of a numbered-box report form. On every request Page_Load checks the
' session and copies its Param struct into shared fields. On the first request it also locks fixed
' boxes, builds the heading, loads the record through Data_Set and focuses an editable box.
' Data_Set reads with Sql_Select_Set and passes the first row to Gamen_Set. Data_Update runs
' Sql_Update_Set_01 and Sql_Update_Set_02 in one transaction, then stamps gupdchk and stores it in
' the session, where the next Page_Load picks it up.
Imports System.Data.Odbc

Partial Public Class JBC11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included. It rebuilds the shared fields from the session
    ''' each time. Controls are set up and the record is loaded only on the first request, so text
    ''' typed before a postback is not replaced by stored values.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both loop variables are declared as Object, so the focus loop reaches Controls, Visible,
        ' ReadOnly and Focus through late binding, which needs Option Strict to be off.
        Dim ctl As Object
        Dim ctl2 As Object

        ' With no Param in the session the user is sent to the login page in timeout mode.
        ' Response.Redirect with only a URL ends the response, so the code below never reads an
        ' unset pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            '認証情報をセット
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '認証情報をセット（クラスをまたがるため）
        guserid = pm.guserid
        ' Copied again on every request, postbacks included, so each field matches the Param
        ' struct now in the session rather than a value left from an earlier request.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        'ADD-START H27.5 年齢分割
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        'ADD-END H27.5 年齢分割

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' gchkkey, built just above, joins five parts: the year of gﾈﾝﾄﾞ (4 characters), gﾈﾝｹﾞﾂ as
        ' yyyyMM (6), the prefecture number padded to 2, the insurer number padded to 3 and gdiv
        ' padded to 2, giving 17 characters. For example, prefecture 7, insurer 5 and gdiv 1 end
        ' the key with "0700501". The d formats only pad, so a wider number makes the key longer.
        ' gupdchk is replaced from the session only when an entry exists; otherwise it keeps its
        ' current value.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' First-load setup. The back button gets a confirm prompt about unsaved data. When
        ' pm.gLock is 1, the register button is hidden and the prompt is cleared, since nothing
        ' can be saved from this page then.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            '入力モードチェック（0:通常モード,1:編集モード）
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            Else
            End If

            ' NENDO receives the fiscal date as yyyy/MM/dd further down, but it is locked and
            ' hidden, so the user neither sees nor edits it.
            NENDO.ReadOnly = True
            NENDO.Visible = False

            'テキスト書込み禁止--------------------------------------------------------*
            JB1013.ReadOnly = True
            ' Block 1 locks more boxes than the other blocks. It locks the box ending in 3 for
            ' rows 01–05 and 08–13, and all four boxes of rows 06 and 09.
            JB1023.ReadOnly = True
            JB1033.ReadOnly = True
            JB1043.ReadOnly = True
            JB1103.ReadOnly = True
            JB1113.ReadOnly = True
            JB1123.ReadOnly = True
            JB1133.ReadOnly = True
            JB1053.ReadOnly = True
            JB1061.ReadOnly = True
            JB1062.ReadOnly = True
            JB1063.ReadOnly = True
            JB1066.ReadOnly = True
            JB1083.ReadOnly = True
            JB1091.ReadOnly = True
            JB1092.ReadOnly = True
            JB1093.ReadOnly = True
            JB1096.ReadOnly = True

            ' Blocks 6, 2, 7, 3, 5 and 4 follow one pattern. Each locks the box ending in 3 for
            ' rows 01, 02, 03, 06 and 08, plus all four boxes of row 09. Their lists never name
            ' rows 04, 05 or 10–13.
            JB6013.ReadOnly = True
            JB6023.ReadOnly = True
            JB6033.ReadOnly = True
            JB6063.ReadOnly = True
            JB6083.ReadOnly = True
            JB6091.ReadOnly = True
            JB6092.ReadOnly = True
            JB6093.ReadOnly = True
            JB6096.ReadOnly = True

            JB2013.ReadOnly = True
            JB2023.ReadOnly = True
            JB2033.ReadOnly = True
            JB2063.ReadOnly = True
            JB2083.ReadOnly = True
            JB2091.ReadOnly = True
            JB2092.ReadOnly = True
            JB2093.ReadOnly = True
            JB2096.ReadOnly = True

            JB7013.ReadOnly = True
            JB7023.ReadOnly = True
            JB7033.ReadOnly = True
            JB7063.ReadOnly = True
            JB7083.ReadOnly = True
            JB7091.ReadOnly = True
            JB7092.ReadOnly = True
            JB7093.ReadOnly = True
            JB7096.ReadOnly = True

            JB3013.ReadOnly = True
            JB3023.ReadOnly = True
            JB3033.ReadOnly = True
            JB3063.ReadOnly = True
            JB3083.ReadOnly = True
            JB3091.ReadOnly = True
            JB3092.ReadOnly = True
            JB3093.ReadOnly = True
            JB3096.ReadOnly = True

            JB5013.ReadOnly = True
            JB5023.ReadOnly = True
            JB5033.ReadOnly = True
            JB5063.ReadOnly = True
            JB5083.ReadOnly = True
            JB5091.ReadOnly = True
            JB5092.ReadOnly = True
            JB5093.ReadOnly = True
            JB5096.ReadOnly = True

            JB4013.ReadOnly = True
            JB4023.ReadOnly = True
            JB4033.ReadOnly = True
            JB4063.ReadOnly = True
            JB4083.ReadOnly = True
            JB4091.ReadOnly = True
            JB4092.ReadOnly = True
            JB4093.ReadOnly = True
            JB4096.ReadOnly = True

            ' DIV is treated like NENDO: locked and hidden.
            DIV.ReadOnly = True
            DIV.Visible = False

            'Copy to clipbord----------------------------------------*
            JB1011.Attributes.Add("onfocus", "this.select();")
            ' Each listed box, locked ones included, gets an onfocus handler that selects its
            ' whole text. The user can then copy the value or overwrite it by typing. In every
            ' block, row 03 starts at column 2 in these lists.
            JB1012.Attributes.Add("onfocus", "this.select();")
            JB1013.Attributes.Add("onfocus", "this.select();")
            JB1016.Attributes.Add("onfocus", "this.select();")
            JB1021.Attributes.Add("onfocus", "this.select();")
            JB1022.Attributes.Add("onfocus", "this.select();")
            JB1023.Attributes.Add("onfocus", "this.select();")
            JB1026.Attributes.Add("onfocus", "this.select();")
            JB1032.Attributes.Add("onfocus", "this.select();")
            JB1033.Attributes.Add("onfocus", "this.select();")
            JB1036.Attributes.Add("onfocus", "this.select();")
            JB1041.Attributes.Add("onfocus", "this.select();")
            JB1042.Attributes.Add("onfocus", "this.select();")
            JB1043.Attributes.Add("onfocus", "this.select();")
            JB1046.Attributes.Add("onfocus", "this.select();")

            JB1101.Attributes.Add("onfocus", "this.select();")
            JB1102.Attributes.Add("onfocus", "this.select();")
            JB1103.Attributes.Add("onfocus", "this.select();")
            JB1106.Attributes.Add("onfocus", "this.select();")
            JB1111.Attributes.Add("onfocus", "this.select();")
            JB1112.Attributes.Add("onfocus", "this.select();")
            JB1113.Attributes.Add("onfocus", "this.select();")
            JB1116.Attributes.Add("onfocus", "this.select();")
            JB1121.Attributes.Add("onfocus", "this.select();")
            JB1122.Attributes.Add("onfocus", "this.select();")
            JB1123.Attributes.Add("onfocus", "this.select();")
            JB1126.Attributes.Add("onfocus", "this.select();")
            JB1131.Attributes.Add("onfocus", "this.select();")
            JB1132.Attributes.Add("onfocus", "this.select();")
            JB1133.Attributes.Add("onfocus", "this.select();")
            JB1136.Attributes.Add("onfocus", "this.select();")

            JB1051.Attributes.Add("onfocus", "this.select();")
            JB1052.Attributes.Add("onfocus", "this.select();")
            JB1053.Attributes.Add("onfocus", "this.select();")
            JB1056.Attributes.Add("onfocus", "this.select();")

            JB1061.Attributes.Add("onfocus", "this.select();")
            JB1062.Attributes.Add("onfocus", "this.select();")
            JB1063.Attributes.Add("onfocus", "this.select();")
            JB1066.Attributes.Add("onfocus", "this.select();")

            JB1081.Attributes.Add("onfocus", "this.select();")
            JB1082.Attributes.Add("onfocus", "this.select();")
            JB1083.Attributes.Add("onfocus", "this.select();")
            JB1086.Attributes.Add("onfocus", "this.select();")

            JB1091.Attributes.Add("onfocus", "this.select();")
            JB1092.Attributes.Add("onfocus", "this.select();")
            JB1093.Attributes.Add("onfocus", "this.select();")
            JB1096.Attributes.Add("onfocus", "this.select();")

            JB6011.Attributes.Add("onfocus", "this.select();")
            JB6012.Attributes.Add("onfocus", "this.select();")
            JB6013.Attributes.Add("onfocus", "this.select();")
            JB6016.Attributes.Add("onfocus", "this.select();")
            JB6021.Attributes.Add("onfocus", "this.select();")
            JB6022.Attributes.Add("onfocus", "this.select();")
            JB6023.Attributes.Add("onfocus", "this.select();")
            JB6026.Attributes.Add("onfocus", "this.select();")
            JB6032.Attributes.Add("onfocus", "this.select();")
            JB6033.Attributes.Add("onfocus", "this.select();")
            JB6036.Attributes.Add("onfocus", "this.select();")

            JB6061.Attributes.Add("onfocus", "this.select();")
            JB6062.Attributes.Add("onfocus", "this.select();")
            JB6063.Attributes.Add("onfocus", "this.select();")
            JB6066.Attributes.Add("onfocus", "this.select();")

            JB6081.Attributes.Add("onfocus", "this.select();")
            JB6082.Attributes.Add("onfocus", "this.select();")
            JB6083.Attributes.Add("onfocus", "this.select();")
            JB6086.Attributes.Add("onfocus", "this.select();")

            JB6091.Attributes.Add("onfocus", "this.select();")
            JB6092.Attributes.Add("onfocus", "this.select();")
            JB6093.Attributes.Add("onfocus", "this.select();")
            JB6096.Attributes.Add("onfocus", "this.select();")

            JB2011.Attributes.Add("onfocus", "this.select();")
            JB2012.Attributes.Add("onfocus", "this.select();")
            JB2013.Attributes.Add("onfocus", "this.select();")
            JB2016.Attributes.Add("onfocus", "this.select();")
            JB2021.Attributes.Add("onfocus", "this.select();")
            JB2022.Attributes.Add("onfocus", "this.select();")
            JB2023.Attributes.Add("onfocus", "this.select();")
            JB2026.Attributes.Add("onfocus", "this.select();")
            JB2032.Attributes.Add("onfocus", "this.select();")
            JB2033.Attributes.Add("onfocus", "this.select();")
            JB2036.Attributes.Add("onfocus", "this.select();")

            JB2061.Attributes.Add("onfocus", "this.select();")
            JB2062.Attributes.Add("onfocus", "this.select();")
            JB2063.Attributes.Add("onfocus", "this.select();")
            JB2066.Attributes.Add("onfocus", "this.select();")

            JB2081.Attributes.Add("onfocus", "this.select();")
            JB2082.Attributes.Add("onfocus", "this.select();")
            JB2083.Attributes.Add("onfocus", "this.select();")
            JB2086.Attributes.Add("onfocus", "this.select();")

            JB2091.Attributes.Add("onfocus", "this.select();")
            JB2092.Attributes.Add("onfocus", "this.select();")
            JB2093.Attributes.Add("onfocus", "this.select();")
            JB2096.Attributes.Add("onfocus", "this.select();")

            JB7011.Attributes.Add("onfocus", "this.select();")
            JB7012.Attributes.Add("onfocus", "this.select();")
            JB7013.Attributes.Add("onfocus", "this.select();")
            JB7016.Attributes.Add("onfocus", "this.select();")
            JB7021.Attributes.Add("onfocus", "this.select();")
            JB7022.Attributes.Add("onfocus", "this.select();")
            JB7023.Attributes.Add("onfocus", "this.select();")
            JB7026.Attributes.Add("onfocus", "this.select();")
            JB7032.Attributes.Add("onfocus", "this.select();")
            JB7033.Attributes.Add("onfocus", "this.select();")
            JB7036.Attributes.Add("onfocus", "this.select();")

            JB7061.Attributes.Add("onfocus", "this.select();")
            JB7062.Attributes.Add("onfocus", "this.select();")
            JB7063.Attributes.Add("onfocus", "this.select();")
            JB7066.Attributes.Add("onfocus", "this.select();")

            JB7081.Attributes.Add("onfocus", "this.select();")
            JB7082.Attributes.Add("onfocus", "this.select();")
            JB7083.Attributes.Add("onfocus", "this.select();")
            JB7086.Attributes.Add("onfocus", "this.select();")

            JB7091.Attributes.Add("onfocus", "this.select();")
            JB7092.Attributes.Add("onfocus", "this.select();")
            JB7093.Attributes.Add("onfocus", "this.select();")
            JB7096.Attributes.Add("onfocus", "this.select();")

            JB3011.Attributes.Add("onfocus", "this.select();")
            JB3012.Attributes.Add("onfocus", "this.select();")
            JB3013.Attributes.Add("onfocus", "this.select();")
            JB3016.Attributes.Add("onfocus", "this.select();")
            JB3021.Attributes.Add("onfocus", "this.select();")
            JB3022.Attributes.Add("onfocus", "this.select();")
            JB3023.Attributes.Add("onfocus", "this.select();")
            JB3026.Attributes.Add("onfocus", "this.select();")
            JB3032.Attributes.Add("onfocus", "this.select();")
            JB3033.Attributes.Add("onfocus", "this.select();")
            JB3036.Attributes.Add("onfocus", "this.select();")

            JB3061.Attributes.Add("onfocus", "this.select();")
            JB3062.Attributes.Add("onfocus", "this.select();")
            JB3063.Attributes.Add("onfocus", "this.select();")
            JB3066.Attributes.Add("onfocus", "this.select();")

            JB3081.Attributes.Add("onfocus", "this.select();")
            JB3082.Attributes.Add("onfocus", "this.select();")
            JB3083.Attributes.Add("onfocus", "this.select();")
            JB3086.Attributes.Add("onfocus", "this.select();")

            JB3091.Attributes.Add("onfocus", "this.select();")
            JB3092.Attributes.Add("onfocus", "this.select();")
            JB3093.Attributes.Add("onfocus", "this.select();")
            JB3096.Attributes.Add("onfocus", "this.select();")

            JB5011.Attributes.Add("onfocus", "this.select();")
            JB5012.Attributes.Add("onfocus", "this.select();")
            JB5013.Attributes.Add("onfocus", "this.select();")
            JB5016.Attributes.Add("onfocus", "this.select();")
            JB5021.Attributes.Add("onfocus", "this.select();")
            JB5022.Attributes.Add("onfocus", "this.select();")
            JB5023.Attributes.Add("onfocus", "this.select();")
            JB5026.Attributes.Add("onfocus", "this.select();")
            JB5032.Attributes.Add("onfocus", "this.select();")
            JB5033.Attributes.Add("onfocus", "this.select();")
            JB5036.Attributes.Add("onfocus", "this.select();")

            JB5061.Attributes.Add("onfocus", "this.select();")
            JB5062.Attributes.Add("onfocus", "this.select();")
            JB5063.Attributes.Add("onfocus", "this.select();")
            JB5066.Attributes.Add("onfocus", "this.select();")

            JB5081.Attributes.Add("onfocus", "this.select();")
            JB5082.Attributes.Add("onfocus", "this.select();")
            JB5083.Attributes.Add("onfocus", "this.select();")
            JB5086.Attributes.Add("onfocus", "this.select();")

            JB5091.Attributes.Add("onfocus", "this.select();")
            JB5092.Attributes.Add("onfocus", "this.select();")
            JB5093.Attributes.Add("onfocus", "this.select();")
            JB5096.Attributes.Add("onfocus", "this.select();")

            JB4011.Attributes.Add("onfocus", "this.select();")
            JB4012.Attributes.Add("onfocus", "this.select();")
            JB4013.Attributes.Add("onfocus", "this.select();")
            JB4016.Attributes.Add("onfocus", "this.select();")
            JB4021.Attributes.Add("onfocus", "this.select();")
            JB4022.Attributes.Add("onfocus", "this.select();")
            JB4023.Attributes.Add("onfocus", "this.select();")
            JB4026.Attributes.Add("onfocus", "this.select();")
            JB4032.Attributes.Add("onfocus", "this.select();")
            JB4033.Attributes.Add("onfocus", "this.select();")
            JB4036.Attributes.Add("onfocus", "this.select();")

            JB4061.Attributes.Add("onfocus", "this.select();")
            JB4062.Attributes.Add("onfocus", "this.select();")
            JB4063.Attributes.Add("onfocus", "this.select();")
            JB4066.Attributes.Add("onfocus", "this.select();")

            JB4081.Attributes.Add("onfocus", "this.select();")
            JB4082.Attributes.Add("onfocus", "this.select();")
            JB4083.Attributes.Add("onfocus", "this.select();")
            JB4086.Attributes.Add("onfocus", "this.select();")

            JB4091.Attributes.Add("onfocus", "this.select();")
            JB4092.Attributes.Add("onfocus", "this.select();")
            JB4093.Attributes.Add("onfocus", "this.select();")
            JB4096.Attributes.Add("onfocus", "this.select();")

            DIV.Attributes.Add("onfocus", "this.select();")
            '--------------------------------------------------------------------------*
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　　" + "国民健康保険事業状況報告書（事業年報）Ｃ表（１）［実績報告用］"

            ' The heading above joins the result of cm.GetWarekiR for gﾈﾝﾄﾞ as yyyyMMdd with "年度"
            ' and the fixed title. The prefecture number is shown padded to two digits, so 7 gives
            ' "07". That same text becomes the "TCD = " filter passed to cm.Refer on the next
            ' line.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "") & IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, "（市町村計）", IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888, "（組 合 計）", "（県　　計）"))

            県計の再計算.Visible = False

            'ペ－ジの状態をロードする
            Call Data_Set()

            'ADD-START H27.4 年齢分割
            For Each ctl In Me.Page.Controls

                '各々のコントロールでFOR文を回す
                For Each ctl2 In ctl.Controls

                    'textboxから入力可のフォーム名を与える
                    If ctl2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' Only a TextBox reaches this test, so the late-bound Visible and ReadOnly
                        ' lookups always exist, and And evaluating both sides does no harm. Only
                        ' direct children of the page's top-level controls are examined, so boxes
                        ' nested deeper are never candidates.
                        If ctl2.Visible = True And ctl2.ReadOnly = False Then
                            ctl2.Focus()
                            ' Exit For leaves only the inner loop. The outer loop moves on to the
                            ' next top-level control and can call Focus again on an editable box
                            ' found there.
                            Exit For
                        End If
                    End If

                Next

            Next
            'ADD-END H27.4 年齢分割

        End If

    End Sub

    ''' <summary>
    ''' Builds the query with Sql_Select_Set, reads at most the first row and lets Gamen_Set fill
    ''' the screen from it. Returns True once the read finishes, even with no rows, in which case
    ''' the boxes keep their current contents. On an exception inside the Try it shows the message
    ''' through JMsgBox labelled "Data_Set" and returns False. Page_Load ignores the result.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim ssql As String = ""
        Dim udb As OdbcDbIf = New OdbcDbIf
        ' Starts as False, so every exit through the Catch returns False.
        Data_Set = False

        ' The SQL is built before the Try, so an exception thrown by Sql_Select_Set is not caught
        ' or reported here.
        ssql = Sql_Select_Set()

        Try
            ' The connection is opened inside the Try, so a failed connect is reported through
            ' JMsgBox and Finally still calls Disconnect.
            udb.Connect("kokuho", "kokuho", "YOUR_PASSWORD", -1)
            dr = udb.ExecuteSql2(ssql, -1)

            ' Only one row is read; any further rows the query returns are ignored.
            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)
            End If

            Data_Set = True
            ' Exit Function inside the Try still runs the Finally block, so the reader and the
            ' connection are released on success too.
            Exit Function
        Catch ex As Exception
            '例外が発生した時の処理
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' dr stays Nothing when the connect or the query fails, so this check skips disposing
            ' a reader that was never created.
            If Not dr Is Nothing Then dr.Dispose()
            udb.Disconnect()

        End Try

    End Function

    ''' <summary>
    ''' Saves the screen through two update statements in one transaction. Only when neither returns
    ''' 0 does it commit, copy the new stamp into all three slots of gupdchk and store the array in
    ''' the session. A zero from either statement is taken as another user having processed the
    ''' record first: it throws, the Catch rolls back and shows the message through JMsgBox labelled
    ''' "Data_Updatet", and False is returned.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim ssql As String = ""
        Dim udb As OdbcDbIf = New OdbcDbIf
        Data_Update = False
        ' trn records that a connection is open, so the Catch knows whether to roll back and
        ' disconnect. If Connect itself fails, trn stays False and both calls are skipped.
        Dim trn As Boolean = False
        Dim ret As Boolean = False

        ' Now is read once, so the date-time text and the millisecond part below come from the
        ' same instant; two reads could straddle a second boundary.
        Dim wDate As DateTime = DateTime.Now   'チェックキーデータの更新

        ' Date-time part is 19 characters and the millisecond count is padded to 3 digits, so it
        ' adds three digits. Example: 14:05:09 with 457 ms gives "2016/03/31 14:05:09457".
        gupdchk(0) = wDate.ToString("yyyy/MM/dd HH:mm:ss") & wDate.Millisecond.ToString("000")

        ' Keeping 20 characters leaves only the first digit of the milliseconds ("...:094" above),
        ' and 7 ms gives 0, 745 ms gives 7. The string is never shorter than 20, so Substring
        ' cannot throw.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            udb.Connect("kokuho", "kokuho", "YOUR_PASSWORD", -1)
            trn = True
            udb.BeginTransaction()

            ' Sql_Update_Set_02 runs only after the first statement returned a nonzero count. Both
            ' run in the same transaction, so a failure in the second also undoes the first.
            ssql = Sql_Update_Set_01()

            ' A return of 0 from ExecuteSql5 is treated as another user having already processed
            ' the record. The thrown message tells the user to go back to the menu, and the Catch
            ' rolls back.
            If udb.ExecuteSql5(ssql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ssql = Sql_Update_Set_02()

            If udb.ExecuteSql5(ssql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The connection is closed here rather than in Finally, which is empty; on the failure
            ' path the Catch closes it instead.
            udb.CommitTransaction()
            'テーブルを解放する
            udb.Disconnect()

            ' All three slots end up holding the same 20-character stamp built above.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            ' Stored so the next request's Page_Load restores these stamps into gupdchk.
            Session("UpdChk") = gupdchk

            Data_Update = True
            Exit Function
        Catch ex As Exception
            '例外が発生した時の処理
            If trn = True Then
                ' Rolls back whatever either update statement did, including a first statement
                ' that succeeded before the second returned 0.
                udb.RollbackTransaction()
                'テーブルを解放する
                udb.Disconnect()
            End If
            ' The message is shown even when trn is False, so a failed connect is reported the
            ' same way, and Data_Update then returns False.
            JMsgBox("Data_Updatet", ex.Message)
        Finally
        End Try

    End Function

End Class
