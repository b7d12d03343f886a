' An ASP.NET page for one fiscal year and prefecture that reads, shows and saves a record split
' across two tables. Page_Load restores the parameter structure stored in Session under "Param"
' into shared g-prefixed fields. On the first request it prepares the controls and headings and
' then calls Data_Set. Data_Set runs the join built by Sql_Select_Set and passes the first row to
' Gamen_Set. Data_Update writes a new change stamp inside one transaction and runs two update
' statements; if either affects no rows, it treats this as another user's change and rolls back.
' After a successful commit, the new stamp is stored in Session under "UpdChk", where the next
' Page_Load reads it back.
Imports System.Data.Odbc
Imports TALBETRA.ClsCommon

Partial Public Class JB522画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included. The session fields are reloaded each time, but
    ''' the controls are set up and the data is read only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing "Param" entry means the session has expired. Response.Redirect with a single
        ' argument ends the response, so none of the later lines run for such a request.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The entry must hold a Param_Struct. Any other type stored under "Param" makes CType
            ' throw before any field is copied.
            pm = CType(Session("Param"), Param_Struct)
        End If

        ' The parameters are copied into shared fields so that the SQL builders and the save logic
        ' can read them without going through pm.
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

        ' The key joins five parts: the year of the fiscal-year date, the year and month of the
        ' month date, the prefecture number padded to at least 2 digits, the insurer number padded
        ' to at least 3 digits, and gdiv padded to at least 2. For example, fiscal year 2020,
        ' month March 2021, prefecture 5, insurer 7 and div 2 give "2020" + "202103" + "05" +
        ' "007" + "02".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' When "UpdChk" is absent, gupdchk keeps its current value. Data_Update writes into this
        ' array by index, so a save needs an array of at least three elements to have been stored
        ' here beforehand.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' The control settings below are made only on the first request and are not reapplied on
        ' postbacks.
        If Not IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When pm.gLock is 1, the register button is hidden. The back button's unsaved-data
            ' confirmation is also cleared, since nothing can be registered on this screen.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO carries the fiscal-year date, which is filled in further down, but the user
            ' can neither see nor edit it.
            NENDO.ReadOnly = True : NENDO.Visible = False

            ' The seventeen fields whose numbers end in 1, from JB1011 through JB1171 in steps of
            ' ten, are shown but cannot be typed into.
            JB1011.ReadOnly = True
            JB1021.ReadOnly = True
            JB1031.ReadOnly = True
            JB1041.ReadOnly = True
            JB1051.ReadOnly = True
            JB1061.ReadOnly = True
            JB1071.ReadOnly = True
            JB1081.ReadOnly = True
            JB1091.ReadOnly = True
            JB1101.ReadOnly = True
            JB1111.ReadOnly = True
            JB1121.ReadOnly = True
            JB1131.ReadOnly = True
            JB1141.ReadOnly = True
            JB1151.ReadOnly = True
            JB1161.ReadOnly = True
            JB1171.ReadOnly = True

            ' Nine more fields, JB1281 to JB1290 (JB1284 is not among them), are also read only.
            ' JB1281–JB1290 come from the second table in Sql_Select_Set.
            JB1281.ReadOnly = True
            JB1282.ReadOnly = True
            JB1283.ReadOnly = True
            JB1285.ReadOnly = True
            JB1286.ReadOnly = True
            JB1287.ReadOnly = True
            JB1288.ReadOnly = True
            JB1290.ReadOnly = True
            JB1289.ReadOnly = True

            ' Each amount field, read-only ones included, selects its whole text on focus, so
            ' typing replaces the value instead of inserting into it.
            JB1011.Attributes.Add("onfocus", "this.select();")
            JB1012.Attributes.Add("onfocus", "this.select();")
            JB1013.Attributes.Add("onfocus", "this.select();")
            JB1015.Attributes.Add("onfocus", "this.select();")
            JB1016.Attributes.Add("onfocus", "this.select();")
            JB1017.Attributes.Add("onfocus", "this.select();")
            JB1018.Attributes.Add("onfocus", "this.select();")
            JB1020.Attributes.Add("onfocus", "this.select();")
            JB1019.Attributes.Add("onfocus", "this.select();")
            JB1021.Attributes.Add("onfocus", "this.select();")
            JB1022.Attributes.Add("onfocus", "this.select();")
            JB1023.Attributes.Add("onfocus", "this.select();")
            JB1025.Attributes.Add("onfocus", "this.select();")
            JB1026.Attributes.Add("onfocus", "this.select();")
            JB1027.Attributes.Add("onfocus", "this.select();")
            JB1028.Attributes.Add("onfocus", "this.select();")
            JB1030.Attributes.Add("onfocus", "this.select();")
            JB1029.Attributes.Add("onfocus", "this.select();")
            JB1031.Attributes.Add("onfocus", "this.select();")
            JB1032.Attributes.Add("onfocus", "this.select();")
            JB1033.Attributes.Add("onfocus", "this.select();")
            JB1035.Attributes.Add("onfocus", "this.select();")
            JB1036.Attributes.Add("onfocus", "this.select();")
            JB1037.Attributes.Add("onfocus", "this.select();")
            JB1038.Attributes.Add("onfocus", "this.select();")
            JB1040.Attributes.Add("onfocus", "this.select();")
            JB1039.Attributes.Add("onfocus", "this.select();")
            JB1041.Attributes.Add("onfocus", "this.select();")
            JB1042.Attributes.Add("onfocus", "this.select();")
            JB1043.Attributes.Add("onfocus", "this.select();")
            JB1045.Attributes.Add("onfocus", "this.select();")
            JB1046.Attributes.Add("onfocus", "this.select();")
            JB1047.Attributes.Add("onfocus", "this.select();")
            JB1048.Attributes.Add("onfocus", "this.select();")
            JB1050.Attributes.Add("onfocus", "this.select();")
            JB1049.Attributes.Add("onfocus", "this.select();")
            JB1051.Attributes.Add("onfocus", "this.select();")
            JB1052.Attributes.Add("onfocus", "this.select();")
            JB1053.Attributes.Add("onfocus", "this.select();")
            JB1055.Attributes.Add("onfocus", "this.select();")
            JB1056.Attributes.Add("onfocus", "this.select();")
            JB1057.Attributes.Add("onfocus", "this.select();")
            JB1058.Attributes.Add("onfocus", "this.select();")
            JB1060.Attributes.Add("onfocus", "this.select();")
            JB1059.Attributes.Add("onfocus", "this.select();")
            JB1061.Attributes.Add("onfocus", "this.select();")
            JB1062.Attributes.Add("onfocus", "this.select();")
            JB1063.Attributes.Add("onfocus", "this.select();")
            JB1065.Attributes.Add("onfocus", "this.select();")
            JB1066.Attributes.Add("onfocus", "this.select();")
            JB1067.Attributes.Add("onfocus", "this.select();")
            JB1068.Attributes.Add("onfocus", "this.select();")
            JB1070.Attributes.Add("onfocus", "this.select();")
            JB1069.Attributes.Add("onfocus", "this.select();")
            JB1071.Attributes.Add("onfocus", "this.select();")
            JB1072.Attributes.Add("onfocus", "this.select();")
            JB1073.Attributes.Add("onfocus", "this.select();")
            JB1075.Attributes.Add("onfocus", "this.select();")
            JB1076.Attributes.Add("onfocus", "this.select();")
            JB1077.Attributes.Add("onfocus", "this.select();")
            JB1078.Attributes.Add("onfocus", "this.select();")
            JB1080.Attributes.Add("onfocus", "this.select();")
            JB1079.Attributes.Add("onfocus", "this.select();")
            JB1081.Attributes.Add("onfocus", "this.select();")
            JB1082.Attributes.Add("onfocus", "this.select();")
            JB1083.Attributes.Add("onfocus", "this.select();")
            JB1085.Attributes.Add("onfocus", "this.select();")
            JB1086.Attributes.Add("onfocus", "this.select();")
            JB1087.Attributes.Add("onfocus", "this.select();")
            JB1088.Attributes.Add("onfocus", "this.select();")
            JB1090.Attributes.Add("onfocus", "this.select();")
            JB1089.Attributes.Add("onfocus", "this.select();")
            JB1091.Attributes.Add("onfocus", "this.select();")
            JB1092.Attributes.Add("onfocus", "this.select();")
            JB1093.Attributes.Add("onfocus", "this.select();")
            JB1095.Attributes.Add("onfocus", "this.select();")
            JB1096.Attributes.Add("onfocus", "this.select();")
            JB1097.Attributes.Add("onfocus", "this.select();")
            JB1098.Attributes.Add("onfocus", "this.select();")
            JB1100.Attributes.Add("onfocus", "this.select();")
            JB1099.Attributes.Add("onfocus", "this.select();")
            JB1101.Attributes.Add("onfocus", "this.select();")
            JB1102.Attributes.Add("onfocus", "this.select();")
            JB1103.Attributes.Add("onfocus", "this.select();")
            JB1105.Attributes.Add("onfocus", "this.select();")
            JB1106.Attributes.Add("onfocus", "this.select();")
            JB1107.Attributes.Add("onfocus", "this.select();")
            JB1108.Attributes.Add("onfocus", "this.select();")
            JB1110.Attributes.Add("onfocus", "this.select();")
            JB1109.Attributes.Add("onfocus", "this.select();")
            JB1111.Attributes.Add("onfocus", "this.select();")
            JB1112.Attributes.Add("onfocus", "this.select();")
            JB1113.Attributes.Add("onfocus", "this.select();")
            JB1115.Attributes.Add("onfocus", "this.select();")
            JB1116.Attributes.Add("onfocus", "this.select();")
            JB1117.Attributes.Add("onfocus", "this.select();")
            JB1118.Attributes.Add("onfocus", "this.select();")
            JB1120.Attributes.Add("onfocus", "this.select();")
            JB1119.Attributes.Add("onfocus", "this.select();")
            JB1121.Attributes.Add("onfocus", "this.select();")
            JB1122.Attributes.Add("onfocus", "this.select();")
            JB1123.Attributes.Add("onfocus", "this.select();")
            JB1125.Attributes.Add("onfocus", "this.select();")
            JB1126.Attributes.Add("onfocus", "this.select();")
            JB1127.Attributes.Add("onfocus", "this.select();")
            JB1128.Attributes.Add("onfocus", "this.select();")
            JB1130.Attributes.Add("onfocus", "this.select();")
            JB1129.Attributes.Add("onfocus", "this.select();")
            JB1131.Attributes.Add("onfocus", "this.select();")
            JB1132.Attributes.Add("onfocus", "this.select();")
            JB1133.Attributes.Add("onfocus", "this.select();")
            JB1135.Attributes.Add("onfocus", "this.select();")
            JB1136.Attributes.Add("onfocus", "this.select();")
            JB1137.Attributes.Add("onfocus", "this.select();")
            JB1138.Attributes.Add("onfocus", "this.select();")
            JB1140.Attributes.Add("onfocus", "this.select();")
            JB1139.Attributes.Add("onfocus", "this.select();")
            JB1141.Attributes.Add("onfocus", "this.select();")
            JB1142.Attributes.Add("onfocus", "this.select();")
            JB1143.Attributes.Add("onfocus", "this.select();")
            JB1145.Attributes.Add("onfocus", "this.select();")
            JB1146.Attributes.Add("onfocus", "this.select();")
            JB1147.Attributes.Add("onfocus", "this.select();")
            JB1148.Attributes.Add("onfocus", "this.select();")
            JB1150.Attributes.Add("onfocus", "this.select();")
            JB1149.Attributes.Add("onfocus", "this.select();")
            JB1151.Attributes.Add("onfocus", "this.select();")
            JB1152.Attributes.Add("onfocus", "this.select();")
            JB1153.Attributes.Add("onfocus", "this.select();")
            JB1155.Attributes.Add("onfocus", "this.select();")
            JB1156.Attributes.Add("onfocus", "this.select();")
            JB1157.Attributes.Add("onfocus", "this.select();")
            JB1158.Attributes.Add("onfocus", "this.select();")
            JB1160.Attributes.Add("onfocus", "this.select();")
            JB1159.Attributes.Add("onfocus", "this.select();")
            JB1161.Attributes.Add("onfocus", "this.select();")
            JB1162.Attributes.Add("onfocus", "this.select();")
            JB1163.Attributes.Add("onfocus", "this.select();")
            JB1165.Attributes.Add("onfocus", "this.select();")
            JB1166.Attributes.Add("onfocus", "this.select();")
            JB1167.Attributes.Add("onfocus", "this.select();")
            JB1168.Attributes.Add("onfocus", "this.select();")
            JB1170.Attributes.Add("onfocus", "this.select();")
            JB1169.Attributes.Add("onfocus", "this.select();")
            JB1171.Attributes.Add("onfocus", "this.select();")
            JB1172.Attributes.Add("onfocus", "this.select();")
            JB1173.Attributes.Add("onfocus", "this.select();")
            JB1175.Attributes.Add("onfocus", "this.select();")
            JB1176.Attributes.Add("onfocus", "this.select();")
            JB1177.Attributes.Add("onfocus", "this.select();")
            JB1178.Attributes.Add("onfocus", "this.select();")
            JB1180.Attributes.Add("onfocus", "this.select();")
            JB1179.Attributes.Add("onfocus", "this.select();")

            ' The same select-on-focus handler is added to the nine read-only fields of the
            ' JB1281–JB1290 group.
            JB1281.Attributes.Add("onfocus", "this.select();")
            JB1282.Attributes.Add("onfocus", "this.select();")
            JB1283.Attributes.Add("onfocus", "this.select();")
            JB1285.Attributes.Add("onfocus", "this.select();")
            JB1286.Attributes.Add("onfocus", "this.select();")
            JB1287.Attributes.Add("onfocus", "this.select();")
            JB1288.Attributes.Add("onfocus", "this.select();")
            JB1290.Attributes.Add("onfocus", "this.select();")
            JB1289.Attributes.Add("onfocus", "this.select();")

            ' The date is formatted as yyyy/MM/dd. The heading on the next line is built from the
            ' same date, converted by GetWarekiR from its yyyyMMdd form and followed by the fixed
            ' report title.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　　国民健康保険療養給付費負担（補助）金補助対象費用額集計表（その２）"

            ' The "00" format pads the prefecture number to two digits, so 5 is shown as "05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The padded text is put unquoted into the lookup condition, e.g. "TCD = 05", so the
            ' prefecture master is matched on a numeric TCD.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            ' Each template has one {0} placeholder for a year: the first ends the text with "from
            ' March" and the second with "until February". CreateItemStringWithPeriod fills them
            ' from the fiscal-year date and the argument 1, and the results are read back by index
            ' into the two labels.
            Dim str(1) As String
            str(0) = "{0}年 3月から"
            str(1) = "{0}年 2月迄の"
            Dim Line() As String = cm.CreateItemStringWithPeriod(str, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            Label1000.Text = Line(0)
            Label1001.Text = Line(1)

            ' Data_Set is called only after the fields are set up. Its Boolean result is ignored
            ' here, so a failed read leaves the fields as declared in the markup, with the error
            ' already shown through JMsgBox.
            Data_Set()

            ' Searches only two levels: the page's top-level controls and their direct children. A
            ' TextBox nested any deeper is never considered for initial focus.
            Dim ct As Object
            For Each ct In Me.Page.Controls
                Dim nct As Object
                For Each nct In ct.Controls
                    ' The type is compared by its full name, so only exact TextBox instances
                    ' match. Subclasses of TextBox are skipped.
                    If nct.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If nct.Visible = True And nct.ReadOnly = False Then
                            nct.Focus()
                            ' Exit For leaves only the inner loop, so the children of each later
                            ' top-level control are still searched and may call Focus again.
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub


    ''' <summary>
    ''' Reads the record for the session's fiscal year and prefecture and fills the screen from it.
    ''' It returns True when the query ran without an exception, whether or not a row was found, and
    ''' False after an error has been shown.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim odbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim dbKokuho As OdbcDbIf = New OdbcDbIf
        Dim intRtn As Boolean = False

        ' The SQL is built before the Try block from the shared session fields. If building it
        ' fails, the exception leaves this method unhandled.
        strSQL = Sql_Select_Set()
        Try

            Call dbKokuho.Connect("kokuho", "kokuho", "kokuho", -1)

            odbReader = dbKokuho.ExecuteSql2(strSQL, -1)

            ' Only the first row returned is read and passed to Gamen_Set. If the inner join finds
            ' no row, the controls are left untouched and the method still counts as successful.
            If odbReader.HasRows = True Then
                odbReader.Read()
                Call Gamen_Set(odbReader)
            Else
            End If

            ' Reached only when connecting, running the query and filling the screen all completed
            ' without an exception.
            intRtn = True

        Catch ex As Exception

            ' The exception's message is shown with "Data_Set" as its label, and the method
            ' returns False instead of rethrowing.
            JMsgBox("Data_Set", ex.Message)

        Finally
            ' This cleanup also runs when Connect itself threw. The Nothing check covers a reader
            ' that was never created, and Disconnect is called in every case.
            If Not odbReader Is Nothing Then odbReader.Dispose()
            Call dbKokuho.Disconnect()
        End Try

        Return intRtn

    End Function

    ''' <summary>
    ''' Saves the screen through two update statements in one transaction and returns True only
    ''' after the commit. The new change stamp is written into gupdchk(0) outside the Try block, so
    ''' gupdchk must already be an array of at least three elements.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim dbKokuho As OdbcDbIf = New OdbcDbIf
        ' Set to True only once Connect returns. The error handler uses it to decide whether a
        ' rollback and disconnect are needed.
        Dim blnUpdChk As Boolean = False
        Dim blnRtn As Boolean = False
        ' Date.Now is read once, so the date, time and milliseconds in the stamp all come from the
        ' same instant.
        Dim datUpdChk As Date = Date.Now

        ' The stamp is the time of this save attempt: 19 characters of date and time followed by
        ' the milliseconds zero-padded to 3 digits. Cutting to 20 characters keeps only the first
        ' millisecond digit, so 250 ms keeps "2" and 7 ms keeps "0".
        gupdchk(0) = datUpdChk.ToString("yyyy/MM/dd HH:mm:ss") & datUpdChk.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            Call dbKokuho.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Because this flag is set before BeginTransaction, a failure in BeginTransaction
            ' itself still leads to RollbackTransaction being called in the handler.
            blnUpdChk = True

            Call dbKokuho.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            ' A result of 0 from the first statement is treated as the row having been changed or
            ' processed by another user. The thrown message tells the user to go back to the menu,
            ' and the handler rolls everything back.
            If dbKokuho.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            ' The second table gets the same check. Because both statements run in one
            ' transaction, a conflict here also undoes the first statement's update.
            If dbKokuho.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit comes before the disconnect and before the session is touched. The stamp
            ' is therefore published only once both updates are permanent.
            Call dbKokuho.CommitTransaction()
            Call dbKokuho.Disconnect()

            ' Slots 1 and 2 take the new stamp only after a successful commit. On failure they
            ' keep the previous values, while slot 0 has already been overwritten.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The array is stored back so that Page_Load on the next request restores these stamps
            ' into gupdchk.
            Session("UpdChk") = gupdchk

            blnRtn = True

        Catch exp As Exception
            ' When Connect failed, there is neither a transaction nor a connection to release, so
            ' nothing is rolled back.
            If blnUpdChk = True Then
                Call dbKokuho.RollbackTransaction()
                Call dbKokuho.Disconnect()
            End If

            ' Errors, including the conflict raised above, are reported through JMsgBox with the
            ' label "Data_Updatet", and the method returns False.
            JMsgBox("Data_Updatet", exp.Message)

        End Try

        Return blnRtn

    End Function

    ''' <summary>
    ''' Builds one SELECT that joins the two tables for the session's fiscal year and prefecture.
    ''' Every column is aliased with its table prefix so the two tables' UPDCHK columns come back
    ''' under different names.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        strSQL = "select "
        ' Columns JB1011 to JB1110 are read from the first table, grouped by their last digit
        ' rather than in numeric order. Numbers ending in 4 are not selected.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.JB1012 as tb1_JB1012"
        strSQL += ",tb1.JB1013 as tb1_JB1013"
        strSQL += ",tb1.JB1015 as tb1_JB1015"
        strSQL += ",tb1.JB1016 as tb1_JB1016"
        strSQL += ",tb1.JB1019 as tb1_JB1019"
        strSQL += ",tb1.JB1022 as tb1_JB1022"
        strSQL += ",tb1.JB1023 as tb1_JB1023"
        strSQL += ",tb1.JB1025 as tb1_JB1025"
        strSQL += ",tb1.JB1026 as tb1_JB1026"
        strSQL += ",tb1.JB1029 as tb1_JB1029"
        strSQL += ",tb1.JB1032 as tb1_JB1032"
        strSQL += ",tb1.JB1033 as tb1_JB1033"
        strSQL += ",tb1.JB1035 as tb1_JB1035"
        strSQL += ",tb1.JB1036 as tb1_JB1036"
        strSQL += ",tb1.JB1039 as tb1_JB1039"
        strSQL += ",tb1.JB1042 as tb1_JB1042"
        strSQL += ",tb1.JB1043 as tb1_JB1043"
        strSQL += ",tb1.JB1045 as tb1_JB1045"
        strSQL += ",tb1.JB1046 as tb1_JB1046"
        strSQL += ",tb1.JB1049 as tb1_JB1049"
        strSQL += ",tb1.JB1052 as tb1_JB1052"
        strSQL += ",tb1.JB1053 as tb1_JB1053"
        strSQL += ",tb1.JB1055 as tb1_JB1055"
        strSQL += ",tb1.JB1056 as tb1_JB1056"
        strSQL += ",tb1.JB1059 as tb1_JB1059"
        strSQL += ",tb1.JB1062 as tb1_JB1062"
        strSQL += ",tb1.JB1063 as tb1_JB1063"
        strSQL += ",tb1.JB1065 as tb1_JB1065"
        strSQL += ",tb1.JB1066 as tb1_JB1066"
        strSQL += ",tb1.JB1069 as tb1_JB1069"
        strSQL += ",tb1.JB1072 as tb1_JB1072"
        strSQL += ",tb1.JB1073 as tb1_JB1073"
        strSQL += ",tb1.JB1075 as tb1_JB1075"
        strSQL += ",tb1.JB1076 as tb1_JB1076"
        strSQL += ",tb1.JB1079 as tb1_JB1079"
        strSQL += ",tb1.JB1082 as tb1_JB1082"
        strSQL += ",tb1.JB1083 as tb1_JB1083"
        strSQL += ",tb1.JB1085 as tb1_JB1085"
        strSQL += ",tb1.JB1086 as tb1_JB1086"
        strSQL += ",tb1.JB1089 as tb1_JB1089"
        strSQL += ",tb1.JB1092 as tb1_JB1092"
        strSQL += ",tb1.JB1093 as tb1_JB1093"
        strSQL += ",tb1.JB1095 as tb1_JB1095"
        strSQL += ",tb1.JB1096 as tb1_JB1096"
        strSQL += ",tb1.JB1099 as tb1_JB1099"
        strSQL += ",tb1.JB1102 as tb1_JB1102"
        strSQL += ",tb1.JB1103 as tb1_JB1103"
        strSQL += ",tb1.JB1105 as tb1_JB1105"
        strSQL += ",tb1.JB1106 as tb1_JB1106"
        strSQL += ",tb1.JB1109 as tb1_JB1109"
        strSQL += ",tb1.JB1017 as tb1_JB1017"
        strSQL += ",tb1.JB1027 as tb1_JB1027"
        strSQL += ",tb1.JB1037 as tb1_JB1037"
        strSQL += ",tb1.JB1047 as tb1_JB1047"
        strSQL += ",tb1.JB1057 as tb1_JB1057"
        strSQL += ",tb1.JB1067 as tb1_JB1067"
        strSQL += ",tb1.JB1077 as tb1_JB1077"
        strSQL += ",tb1.JB1087 as tb1_JB1087"
        strSQL += ",tb1.JB1097 as tb1_JB1097"
        strSQL += ",tb1.JB1107 as tb1_JB1107"
        strSQL += ",tb1.JB1018 as tb1_JB1018"
        strSQL += ",tb1.JB1028 as tb1_JB1028"
        strSQL += ",tb1.JB1038 as tb1_JB1038"
        strSQL += ",tb1.JB1048 as tb1_JB1048"
        strSQL += ",tb1.JB1058 as tb1_JB1058"
        strSQL += ",tb1.JB1068 as tb1_JB1068"
        strSQL += ",tb1.JB1078 as tb1_JB1078"
        strSQL += ",tb1.JB1088 as tb1_JB1088"
        strSQL += ",tb1.JB1098 as tb1_JB1098"
        strSQL += ",tb1.JB1108 as tb1_JB1108"
        strSQL += ",tb1.JB1020 as tb1_JB1020"
        strSQL += ",tb1.JB1030 as tb1_JB1030"
        strSQL += ",tb1.JB1040 as tb1_JB1040"
        strSQL += ",tb1.JB1050 as tb1_JB1050"
        strSQL += ",tb1.JB1060 as tb1_JB1060"
        strSQL += ",tb1.JB1070 as tb1_JB1070"
        strSQL += ",tb1.JB1080 as tb1_JB1080"
        strSQL += ",tb1.JB1090 as tb1_JB1090"
        strSQL += ",tb1.JB1100 as tb1_JB1100"
        strSQL += ",tb1.JB1110 as tb1_JB1110"
        strSQL += ",tb1.JB1011 as tb1_JB1011"
        strSQL += ",tb1.JB1021 as tb1_JB1021"
        strSQL += ",tb1.JB1031 as tb1_JB1031"
        strSQL += ",tb1.JB1041 as tb1_JB1041"
        strSQL += ",tb1.JB1051 as tb1_JB1051"
        strSQL += ",tb1.JB1061 as tb1_JB1061"
        strSQL += ",tb1.JB1071 as tb1_JB1071"
        strSQL += ",tb1.JB1081 as tb1_JB1081"
        strSQL += ",tb1.JB1091 as tb1_JB1091"
        strSQL += ",tb1.JB1101 as tb1_JB1101"

        ' Columns JB1111 to JB1180 are read from the second table, grouped by last digit in the
        ' same way as the first table's block.
        strSQL += ",tb2.JB1112 as tb2_JB1112"
        strSQL += ",tb2.JB1113 as tb2_JB1113"
        strSQL += ",tb2.JB1115 as tb2_JB1115"
        strSQL += ",tb2.JB1116 as tb2_JB1116"
        strSQL += ",tb2.JB1119 as tb2_JB1119"
        strSQL += ",tb2.JB1122 as tb2_JB1122"
        strSQL += ",tb2.JB1123 as tb2_JB1123"
        strSQL += ",tb2.JB1125 as tb2_JB1125"
        strSQL += ",tb2.JB1126 as tb2_JB1126"
        strSQL += ",tb2.JB1129 as tb2_JB1129"
        strSQL += ",tb2.JB1132 as tb2_JB1132"
        strSQL += ",tb2.JB1133 as tb2_JB1133"
        strSQL += ",tb2.JB1135 as tb2_JB1135"
        strSQL += ",tb2.JB1136 as tb2_JB1136"
        strSQL += ",tb2.JB1139 as tb2_JB1139"
        strSQL += ",tb2.JB1142 as tb2_JB1142"
        strSQL += ",tb2.JB1143 as tb2_JB1143"
        strSQL += ",tb2.JB1145 as tb2_JB1145"
        strSQL += ",tb2.JB1146 as tb2_JB1146"
        strSQL += ",tb2.JB1149 as tb2_JB1149"
        strSQL += ",tb2.JB1152 as tb2_JB1152"
        strSQL += ",tb2.JB1153 as tb2_JB1153"
        strSQL += ",tb2.JB1155 as tb2_JB1155"
        strSQL += ",tb2.JB1156 as tb2_JB1156"
        strSQL += ",tb2.JB1159 as tb2_JB1159"
        strSQL += ",tb2.JB1162 as tb2_JB1162"
        strSQL += ",tb2.JB1163 as tb2_JB1163"
        strSQL += ",tb2.JB1165 as tb2_JB1165"
        strSQL += ",tb2.JB1166 as tb2_JB1166"
        strSQL += ",tb2.JB1169 as tb2_JB1169"
        strSQL += ",tb2.JB1172 as tb2_JB1172"
        strSQL += ",tb2.JB1173 as tb2_JB1173"
        strSQL += ",tb2.JB1175 as tb2_JB1175"
        strSQL += ",tb2.JB1176 as tb2_JB1176"
        strSQL += ",tb2.JB1179 as tb2_JB1179"
        strSQL += ",tb2.JB1117 as tb2_JB1117"
        strSQL += ",tb2.JB1127 as tb2_JB1127"
        strSQL += ",tb2.JB1137 as tb2_JB1137"
        strSQL += ",tb2.JB1147 as tb2_JB1147"
        strSQL += ",tb2.JB1157 as tb2_JB1157"
        strSQL += ",tb2.JB1167 as tb2_JB1167"
        strSQL += ",tb2.JB1177 as tb2_JB1177"
        strSQL += ",tb2.JB1118 as tb2_JB1118"
        strSQL += ",tb2.JB1128 as tb2_JB1128"
        strSQL += ",tb2.JB1138 as tb2_JB1138"
        strSQL += ",tb2.JB1148 as tb2_JB1148"
        strSQL += ",tb2.JB1158 as tb2_JB1158"
        strSQL += ",tb2.JB1168 as tb2_JB1168"
        strSQL += ",tb2.JB1178 as tb2_JB1178"
        strSQL += ",tb2.JB1120 as tb2_JB1120"
        strSQL += ",tb2.JB1130 as tb2_JB1130"
        strSQL += ",tb2.JB1140 as tb2_JB1140"
        strSQL += ",tb2.JB1150 as tb2_JB1150"
        strSQL += ",tb2.JB1160 as tb2_JB1160"
        strSQL += ",tb2.JB1170 as tb2_JB1170"
        strSQL += ",tb2.JB1180 as tb2_JB1180"
        strSQL += ",tb2.JB1111 as tb2_JB1111"
        strSQL += ",tb2.JB1121 as tb2_JB1121"
        strSQL += ",tb2.JB1131 as tb2_JB1131"
        strSQL += ",tb2.JB1141 as tb2_JB1141"
        strSQL += ",tb2.JB1151 as tb2_JB1151"
        strSQL += ",tb2.JB1161 as tb2_JB1161"
        strSQL += ",tb2.JB1171 as tb2_JB1171"

        ' The JB1281–JB1290 group, without JB1284, also comes from the second table. These are the
        ' fields made read only in Page_Load.
        strSQL += ",tb2.JB1281 as tb2_JB1281"
        strSQL += ",tb2.JB1282 as tb2_JB1282"
        strSQL += ",tb2.JB1283 as tb2_JB1283"
        strSQL += ",tb2.JB1285 as tb2_JB1285"
        strSQL += ",tb2.JB1286 as tb2_JB1286"
        strSQL += ",tb2.JB1287 as tb2_JB1287"
        strSQL += ",tb2.JB1288 as tb2_JB1288"
        strSQL += ",tb2.JB1290 as tb2_JB1290"
        strSQL += ",tb2.JB1289 as tb2_JB1289"

        ' Both tables' UPDCHK values are selected, one per table, to match the two update
        ' statements in Data_Update.
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += ",tb2.UPDCHK as tb2_UPDCHK"

        strSQL += " from JB05001 as tb1"
        ' The join matches on fiscal year, prefecture and DIV. A row missing from either table
        ' therefore yields no result, and the screen stays unfilled.
        strSQL += " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"

        ' The fiscal year is put in quotes using the Date's default string conversion, not the
        ' yyyy/MM/dd format used for NENDO.Text. The prefecture number is put in unquoted, e.g.
        ' "tb1.TCD =  5". DIV is fixed at 2 here, whereas the check key in Page_Load uses gdiv.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.DIV = 2"

        ' The statement ends with a semicolon and is passed to ExecuteSql2 as a single string.
        strSQL += ";"

        Return strSQL

    End Function

End Class
