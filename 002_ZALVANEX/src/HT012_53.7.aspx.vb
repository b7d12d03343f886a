' Writes a data-entry form's numeric inputs back into five tables (HENKT12 and HENKT122 to
' HENKT125) and handles the page's buttons for recalculation, saving, showing the spec and
' leaving. Each Sql_Update_Set_0n function builds one UPDATE whose SET list comes from 24 text
' boxes and whose WHERE clause names the same TUKI/TCD/HCD key. It also adds a UPDCHK token from
' gupdchk, so the statement matches only while the stored token equals the one held for that
' table. The back button's OnClientClick doubles as page state: a successful save clears it, and
' while it still holds text, leaving deletes the key's rows from all five tables. Window_Open and
' JMsgBox only register client script, which runs in the browser after the postback returns.
Option Strict Off
Imports System.Data.Odbc
Imports System.Math

Partial Public Class HT012画53
    Inherits System.Web.UI.Page

    '
    ' Sql文( データ更新 )
    '
    '       説明      ： SQL文を作成し戻す
    '       戻り値    ： String     ; SQL文
    '
    Private Function Sql_Update_Set_01() As String
        ' The statement is built by plain concatenation, so every value lands in the SQL text as a
        ' literal: numeric columns go in unquoted, while the TUKI key and the UPDCHK tokens go
        ' inside single quotes.
        Dim sSql As String
        '============================================================================================================================================================================
        '-- 結果報告書を変数に設定し、更新SQL文を変数に設定 
        sSql = "UPDATE HENKT12 SET "
        ' Decimal.Parse uses the current culture and throws FormatException on empty or
        ' non-numeric text, so one blank box aborts the method before any statement is returned;
        ' ToString re-renders the parsed value, e.g. ' 1,200 ' becomes 1200. Column H0xyz always
        ' takes box Hxyz: groups 18 to 25, each with subscripts 1 to 3.
        sSql = sSql & " " & "H0181 =  " & Decimal.Parse(H181.Text).ToString()
        sSql = sSql & "," & "H0182 =  " & Decimal.Parse(H182.Text).ToString()
        sSql = sSql & "," & "H0183 =  " & Decimal.Parse(H183.Text).ToString()
        sSql = sSql & "," & "H0191 =  " & Decimal.Parse(H191.Text).ToString()
        sSql = sSql & "," & "H0192 =  " & Decimal.Parse(H192.Text).ToString()
        sSql = sSql & "," & "H0193 =  " & Decimal.Parse(H193.Text).ToString()
        sSql = sSql & "," & "H0201 =  " & Decimal.Parse(H201.Text).ToString()
        sSql = sSql & "," & "H0202 =  " & Decimal.Parse(H202.Text).ToString()
        sSql = sSql & "," & "H0203 =  " & Decimal.Parse(H203.Text).ToString()
        sSql = sSql & "," & "H0211 =  " & Decimal.Parse(H211.Text).ToString()
        sSql = sSql & "," & "H0212 =  " & Decimal.Parse(H212.Text).ToString()
        sSql = sSql & "," & "H0213 =  " & Decimal.Parse(H213.Text).ToString()
        sSql = sSql & "," & "H0221 =  " & Decimal.Parse(H221.Text).ToString()
        sSql = sSql & "," & "H0222 =  " & Decimal.Parse(H222.Text).ToString()
        sSql = sSql & "," & "H0223 =  " & Decimal.Parse(H223.Text).ToString()
        sSql = sSql & "," & "H0231 =  " & Decimal.Parse(H231.Text).ToString()
        sSql = sSql & "," & "H0232 =  " & Decimal.Parse(H232.Text).ToString()
        sSql = sSql & "," & "H0233 =  " & Decimal.Parse(H233.Text).ToString()
        sSql = sSql & "," & "H0241 =  " & Decimal.Parse(H241.Text).ToString()
        sSql = sSql & "," & "H0242 =  " & Decimal.Parse(H242.Text).ToString()
        sSql = sSql & "," & "H0243 =  " & Decimal.Parse(H243.Text).ToString()
        sSql = sSql & "," & "H0251 =  " & Decimal.Parse(H251.Text).ToString()
        sSql = sSql & "," & "H0252 =  " & Decimal.Parse(H252.Text).ToString()
        sSql = sSql & "," & "H0253 =  " & Decimal.Parse(H253.Text).ToString()
        ' UPDCHK is set to gupdchk(0) in all five statements, while the WHERE compares against a
        ' per-table token. If the stored token differs, the statement affects no rows and raises
        ' no error here.
        sSql = sSql & "," & "UPDCHK = '" & gupdchk(0) & "'"
        ' TUKI is compared as a quoted string, but TCD and HCD are unquoted, so those two values
        ' must render as plain numbers for the statement to parse.
        sSql = sSql & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' gupdchk(1) belongs to this table; the other four builders use indexes 2 to 5 in the same
        ' position, so gupdchk needs at least six elements.
        sSql = sSql & " AND UPDCHK = '" & gupdchk(1) & "';"

        '============================================================================================================================================================================

        Return sSql

    End Function
    ''' <summary>
    ''' Same shape as Sql_Update_Set_01, but for HENKT122, boxes H761 to H833, with the WHERE token
    ''' taken from gupdchk(2).
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim sSql As String
        '============================================================================================================================================================================
        '-- 結果報告書を変数に設定し、更新SQL文を変数に設定 
        sSql = "UPDATE HENKT122 SET "
        sSql = sSql & " " & "H0761 =  " & Decimal.Parse(H761.Text).ToString()
        sSql = sSql & "," & "H0762 =  " & Decimal.Parse(H762.Text).ToString()
        sSql = sSql & "," & "H0763 =  " & Decimal.Parse(H763.Text).ToString()
        sSql = sSql & "," & "H0771 =  " & Decimal.Parse(H771.Text).ToString()
        sSql = sSql & "," & "H0772 =  " & Decimal.Parse(H772.Text).ToString()
        sSql = sSql & "," & "H0773 =  " & Decimal.Parse(H773.Text).ToString()
        sSql = sSql & "," & "H0781 =  " & Decimal.Parse(H781.Text).ToString()
        sSql = sSql & "," & "H0782 =  " & Decimal.Parse(H782.Text).ToString()
        sSql = sSql & "," & "H0783 =  " & Decimal.Parse(H783.Text).ToString()
        sSql = sSql & "," & "H0791 =  " & Decimal.Parse(H791.Text).ToString()
        sSql = sSql & "," & "H0792 =  " & Decimal.Parse(H792.Text).ToString()
        sSql = sSql & "," & "H0793 =  " & Decimal.Parse(H793.Text).ToString()
        sSql = sSql & "," & "H0801 =  " & Decimal.Parse(H801.Text).ToString()
        sSql = sSql & "," & "H0802 =  " & Decimal.Parse(H802.Text).ToString()
        sSql = sSql & "," & "H0803 =  " & Decimal.Parse(H803.Text).ToString()
        sSql = sSql & "," & "H0811 =  " & Decimal.Parse(H811.Text).ToString()
        sSql = sSql & "," & "H0812 =  " & Decimal.Parse(H812.Text).ToString()
        sSql = sSql & "," & "H0813 =  " & Decimal.Parse(H813.Text).ToString()
        sSql = sSql & "," & "H0821 =  " & Decimal.Parse(H821.Text).ToString()
        sSql = sSql & "," & "H0822 =  " & Decimal.Parse(H822.Text).ToString()
        sSql = sSql & "," & "H0823 =  " & Decimal.Parse(H823.Text).ToString()
        sSql = sSql & "," & "H0831 =  " & Decimal.Parse(H831.Text).ToString()
        sSql = sSql & "," & "H0832 =  " & Decimal.Parse(H832.Text).ToString()
        sSql = sSql & "," & "H0833 =  " & Decimal.Parse(H833.Text).ToString()
        sSql = sSql & "," & "UPDCHK = '" & gupdchk(0) & "'"
        sSql = sSql & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sSql = sSql & " AND UPDCHK = '" & gupdchk(2) & "';"

        '============================================================================================================================================================================

        Return sSql

    End Function
    ''' <summary>
    ''' Same shape again, for HENKT123, boxes H841 to H913, with the WHERE token from gupdchk(3).
    ''' </summary>
    Private Function Sql_Update_Set_03() As String
        Dim sSql As String
        '============================================================================================================================================================================
        '-- 結果報告書を変数に設定し、更新SQL文を変数に設定 
        sSql = "UPDATE HENKT123 SET "
        sSql = sSql & " " & "H0841 =  " & Decimal.Parse(H841.Text).ToString()
        sSql = sSql & "," & "H0842 =  " & Decimal.Parse(H842.Text).ToString()
        sSql = sSql & "," & "H0843 =  " & Decimal.Parse(H843.Text).ToString()
        sSql = sSql & "," & "H0851 =  " & Decimal.Parse(H851.Text).ToString()
        sSql = sSql & "," & "H0852 =  " & Decimal.Parse(H852.Text).ToString()
        sSql = sSql & "," & "H0853 =  " & Decimal.Parse(H853.Text).ToString()
        sSql = sSql & "," & "H0861 =  " & Decimal.Parse(H861.Text).ToString()
        sSql = sSql & "," & "H0862 =  " & Decimal.Parse(H862.Text).ToString()
        sSql = sSql & "," & "H0863 =  " & Decimal.Parse(H863.Text).ToString()
        sSql = sSql & "," & "H0871 =  " & Decimal.Parse(H871.Text).ToString()
        sSql = sSql & "," & "H0872 =  " & Decimal.Parse(H872.Text).ToString()
        sSql = sSql & "," & "H0873 =  " & Decimal.Parse(H873.Text).ToString()
        sSql = sSql & "," & "H0881 =  " & Decimal.Parse(H881.Text).ToString()
        sSql = sSql & "," & "H0882 =  " & Decimal.Parse(H882.Text).ToString()
        sSql = sSql & "," & "H0883 =  " & Decimal.Parse(H883.Text).ToString()
        sSql = sSql & "," & "H0891 =  " & Decimal.Parse(H891.Text).ToString()
        sSql = sSql & "," & "H0892 =  " & Decimal.Parse(H892.Text).ToString()
        sSql = sSql & "," & "H0893 =  " & Decimal.Parse(H893.Text).ToString()
        sSql = sSql & "," & "H0901 =  " & Decimal.Parse(H901.Text).ToString()
        sSql = sSql & "," & "H0902 =  " & Decimal.Parse(H902.Text).ToString()
        sSql = sSql & "," & "H0903 =  " & Decimal.Parse(H903.Text).ToString()
        sSql = sSql & "," & "H0911 =  " & Decimal.Parse(H911.Text).ToString()
        sSql = sSql & "," & "H0912 =  " & Decimal.Parse(H912.Text).ToString()
        sSql = sSql & "," & "H0913 =  " & Decimal.Parse(H913.Text).ToString()
        sSql = sSql & "," & "UPDCHK = '" & gupdchk(0) & "'"
        sSql = sSql & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sSql = sSql & " AND UPDCHK = '" & gupdchk(3) & "';"

        '============================================================================================================================================================================

        Return sSql

    End Function
    ''' <summary>
    ''' Same shape for HENKT124, boxes H921 to H993, with the WHERE token from gupdchk(4).
    ''' </summary>
    Private Function Sql_Update_Set_04() As String
        Dim sSql As String
        '============================================================================================================================================================================
        '-- 結果報告書を変数に設定し、更新SQL文を変数に設定 
        sSql = "UPDATE HENKT124 SET "
        sSql = sSql & " " & "H0921 =  " & Decimal.Parse(H921.Text).ToString()
        sSql = sSql & "," & "H0922 =  " & Decimal.Parse(H922.Text).ToString()
        sSql = sSql & "," & "H0923 =  " & Decimal.Parse(H923.Text).ToString()
        sSql = sSql & "," & "H0931 =  " & Decimal.Parse(H931.Text).ToString()
        sSql = sSql & "," & "H0932 =  " & Decimal.Parse(H932.Text).ToString()
        sSql = sSql & "," & "H0933 =  " & Decimal.Parse(H933.Text).ToString()
        sSql = sSql & "," & "H0941 =  " & Decimal.Parse(H941.Text).ToString()
        sSql = sSql & "," & "H0942 =  " & Decimal.Parse(H942.Text).ToString()
        sSql = sSql & "," & "H0943 =  " & Decimal.Parse(H943.Text).ToString()
        sSql = sSql & "," & "H0951 =  " & Decimal.Parse(H951.Text).ToString()
        sSql = sSql & "," & "H0952 =  " & Decimal.Parse(H952.Text).ToString()
        sSql = sSql & "," & "H0953 =  " & Decimal.Parse(H953.Text).ToString()
        sSql = sSql & "," & "H0961 =  " & Decimal.Parse(H961.Text).ToString()
        sSql = sSql & "," & "H0962 =  " & Decimal.Parse(H962.Text).ToString()
        sSql = sSql & "," & "H0963 =  " & Decimal.Parse(H963.Text).ToString()
        sSql = sSql & "," & "H0971 =  " & Decimal.Parse(H971.Text).ToString()
        sSql = sSql & "," & "H0972 =  " & Decimal.Parse(H972.Text).ToString()
        sSql = sSql & "," & "H0973 =  " & Decimal.Parse(H973.Text).ToString()
        sSql = sSql & "," & "H0981 =  " & Decimal.Parse(H981.Text).ToString()
        sSql = sSql & "," & "H0982 =  " & Decimal.Parse(H982.Text).ToString()
        sSql = sSql & "," & "H0983 =  " & Decimal.Parse(H983.Text).ToString()
        sSql = sSql & "," & "H0991 =  " & Decimal.Parse(H991.Text).ToString()
        sSql = sSql & "," & "H0992 =  " & Decimal.Parse(H992.Text).ToString()
        sSql = sSql & "," & "H0993 =  " & Decimal.Parse(H993.Text).ToString()
        sSql = sSql & "," & "UPDCHK = '" & gupdchk(0) & "'"
        sSql = sSql & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sSql = sSql & " AND UPDCHK = '" & gupdchk(4) & "';"

        '============================================================================================================================================================================

        Return sSql

    End Function
    ''' <summary>
    ''' Same shape for HENKT125 with the WHERE token from gupdchk(5); the box numbers already have
    ''' four digits, so column names match them with no padding zero, e.g. H1181 to H1181.
    ''' </summary>
    Private Function Sql_Update_Set_05() As String
        Dim sSql As String
        '============================================================================================================================================================================
        '-- 結果報告書を変数に設定し、更新SQL文を変数に設定 
        sSql = "UPDATE HENKT125 SET "
        sSql = sSql & " " & "H1181 =  " & Decimal.Parse(H1181.Text).ToString()
        sSql = sSql & "," & "H1182 =  " & Decimal.Parse(H1182.Text).ToString()
        sSql = sSql & "," & "H1183 =  " & Decimal.Parse(H1183.Text).ToString()
        sSql = sSql & "," & "H1191 =  " & Decimal.Parse(H1191.Text).ToString()
        sSql = sSql & "," & "H1192 =  " & Decimal.Parse(H1192.Text).ToString()
        sSql = sSql & "," & "H1193 =  " & Decimal.Parse(H1193.Text).ToString()
        sSql = sSql & "," & "H1201 =  " & Decimal.Parse(H1201.Text).ToString()
        sSql = sSql & "," & "H1202 =  " & Decimal.Parse(H1202.Text).ToString()
        sSql = sSql & "," & "H1203 =  " & Decimal.Parse(H1203.Text).ToString()
        sSql = sSql & "," & "H1211 =  " & Decimal.Parse(H1211.Text).ToString()
        sSql = sSql & "," & "H1212 =  " & Decimal.Parse(H1212.Text).ToString()
        sSql = sSql & "," & "H1213 =  " & Decimal.Parse(H1213.Text).ToString()
        sSql = sSql & "," & "H1221 =  " & Decimal.Parse(H1221.Text).ToString()
        sSql = sSql & "," & "H1222 =  " & Decimal.Parse(H1222.Text).ToString()
        sSql = sSql & "," & "H1223 =  " & Decimal.Parse(H1223.Text).ToString()
        sSql = sSql & "," & "H1231 =  " & Decimal.Parse(H1231.Text).ToString()
        sSql = sSql & "," & "H1232 =  " & Decimal.Parse(H1232.Text).ToString()
        sSql = sSql & "," & "H1233 =  " & Decimal.Parse(H1233.Text).ToString()
        sSql = sSql & "," & "H1241 =  " & Decimal.Parse(H1241.Text).ToString()
        sSql = sSql & "," & "H1242 =  " & Decimal.Parse(H1242.Text).ToString()
        sSql = sSql & "," & "H1243 =  " & Decimal.Parse(H1243.Text).ToString()
        sSql = sSql & "," & "H1251 =  " & Decimal.Parse(H1251.Text).ToString()
        sSql = sSql & "," & "H1252 =  " & Decimal.Parse(H1252.Text).ToString()
        sSql = sSql & "," & "H1253 =  " & Decimal.Parse(H1253.Text).ToString()
        sSql = sSql & "," & "UPDCHK = '" & gupdchk(0) & "'"
        sSql = sSql & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sSql = sSql & " AND UPDCHK = '" & gupdchk(5) & "';"

        '============================================================================================================================================================================

        Return sSql

    End Function
    ''' <summary>
    ''' Data_Check runs first, so BkColorReset acts on whatever page state Data_Check leaves behind.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        '-- 保険事業費の按分額(修正後)の再計算
        Call Data_Check()

        ' The reset runs on every click, whether or not Data_Check found anything.
        Call BkColorReset()

    End Sub
    ''' <summary>
    ''' Saving is gated by two checks in turn: Gamen_Check must return True before Data_Update is
    ''' even called, and only when Data_Update also succeeds is the back button's client
    ''' confirmation cleared.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        '-- 入力項目未入力をチェック
        ' 入力画面をチェック
        If Gamen_Check() Then

            ' When Gamen_Check or Data_Update returns False the handler exits without
            ' marking a save, and 戻るボタン keeps its OnClientClick, so a later back still deletes the rows.
            If Data_Update() = False Then Exit Sub

            戻るボタン.OnClientClick = ""   '-- 戻り時注意メッセージを出させない

            ' The cleared OnClientClick is kept in view state across postbacks, and 戻るボタン_Click
            ' reads that empty value as proof of a successful save.
            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()              '-- フォーカス設定

        Else
            '-- 入力項目未入力 --
            Exit Sub
        End If

    End Sub
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' Window_Open only registers a startup script, so the PDF window opens in the browser once
        ' this postback's response loads; 計算式表示 becomes the window name.
        Window_Open("PDF/HT012画53.pdf", "計算式表示")

    End Sub
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' GanClass is created only on the saved path below.
        Dim driver As GanClass
        ' When pm.gLock is 1 the page leaves at once; Response.Redirect(url) ends the response, so
        ' neither the log, the HT画 call nor the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("B1MENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        '-- キャンセル機能
        If 戻るボタン.OnClientClick = "" Then
            '-- ログ出力
            driver = New GanClass
            ' Reached when OnClientClick is empty, i.e. after a successful save; the rows are kept
            ' and HT画 receives gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ and the flag 1.
            driver.HT画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 1)


            ' This entry differs from the cancel log only in lacking the （キャンセル） suffix.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "入力処理　別添１－２（３）", "")

        Else
            '-- キャンセル機能
            Dim cdbsv As OdbcDbIf, retSql As String
            ' Reached only while OnClientClick still holds text, meaning no save succeeded during
            ' this page's life.
            cdbsv = New OdbcDbIf
            '============================================================================================================================================================================
            '-- 対象データがある場合、データ削除 
            retSql = "Delete From HENKT12 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' All five DELETEs share one semicolon-separated string sent in a single ExecuteSql5
            ' call; they use the same TUKI/TCD/HCD key as the UPDATEs but ignore UPDCHK, so every
            ' row with that key is removed.
            retSql = retSql & "Delete From HENKT122 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            retSql = retSql & "Delete From HENKT123 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            retSql = retSql & "Delete From HENKT124 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            retSql = retSql & "Delete From HENKT125 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Deletion runs only when pm.gB22 is 0; for any other value the rows stay, but the
            ' cancel is still logged and the page still redirects.
            If pm.gB22 = 0 Then
                cdbsv.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' ExecuteSql5 needs the open connection from Connect above, so the two calls
                    ' must keep this order.
                    cdbsv.ExecuteSql5(retSql, -1)
                Finally
                    ' Finally makes Disconnect and Dispose run even if ExecuteSql5 throws; the
                    ' exception still propagates, so the cancel log and redirect below are then
                    ' skipped.
                    cdbsv.Disconnect()
                    cdbsv.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "入力処理　別添１－２（３）（キャンセル）", "")
        End If

        ' Every path that reaches here leaves the page: to gmenu when it is set, otherwise to
        ' B1MENU11.aspx.
        If gmenu = "" Then
            Response.Redirect("B1MENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Emits a window.open call as a startup script, so the browser opens pName after the page
    ''' loads. pTitle is passed as the window name, so a later call with the same name reuses that
    ''' window.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        ' Fixed features: a 900 by 750 window at the screen's top left, resizable and scrollable.
        Dim wAttr As String = "scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750"
        Dim ymdhms As Integer
        Dim sScript As String

        Dim rmd As New Random()
        ' Random.Next(99999) yields 0 to 99998, formatted to five digits for the script key, e.g.
        ' 42 becomes Key00042. Distinct keys let several windows be registered in one request;
        ' RegisterStartupScript ignores a key already used in that request.
        ymdhms = rmd.Next(99999)

        'スクリプトの文字列を生成
        sScript = "<script type='text/javascript'>" &
                  "window.open('" & pName & "','" & pTitle & "','" & wAttr & "')" &
                  "</script>"

        'スクリプト実行
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + ymdhms.ToString("00000"), sScript)

    End Sub


    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of one browser alert, registered through
    ''' RegisterClientScriptBlock, so it runs while the form is being parsed.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Line breaks are removed rather than escaped because the text sits inside a single-quoted
        ' JavaScript literal, where a raw newline would break the script; quotes are dropped for
        ' the same reason. pMsg1 is not filtered, so callers must pass it without such characters.
        pMsg2 = pMsg2.Replace(vbCr, "")               '改行を取り除く
        pMsg2 = pMsg2.Replace(vbLf, "")               '/nだけの場合
        pMsg2 = pMsg2.Replace("'", "")                'シングルコーテーションを取り除く
        pMsg2 = pMsg2.Replace(Chr(34), "")            'ダブルコーテーションを取り除く
        ' The \n here is written as two characters and becomes a line break only when JavaScript
        ' reads the string. The fixed key Mess1 means a second JMsgBox in the same request is
        ' ignored, so only the first alert appears.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub
End Class
