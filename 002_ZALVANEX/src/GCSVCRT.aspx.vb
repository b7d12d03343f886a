' Lets a user build or edit a CSV output definition. 項目名取得 loads the selectable columns for the
' insurer master and for each report form into a tagHYOU kept in Session("項目名"). The user then
' moves entries between lstIN, which shows the columns of the form on show, and lstOUT, which
' holds the output columns in order. Handlers that change 使用 flags reload that copy and store it
' back, since page fields do not survive postbacks. Query parameter P selects new or edit mode.
' Clear and save go through a confirmation dialog, and a committed save writes csv_tblnm and
' csv_tblitem and returns to CSV選択画面.aspx.
Option Strict Off
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class GCSVCRT
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These fields are set from the session Param_Struct only on the first request and are reset
    ''' on every later postback. The user, year and month are therefore also kept in the hidden
    ''' fields userid, NENDO and TUKI, which later handlers read.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' The prefecture and insurer numbers feed the 保険者マスタ lookup in 項目名取得, which runs during the
    ''' first load after Page_Load has set them; on a postback they hold 0.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' The month and year values are copied into the hidden TUKI and NENDO fields, which
    ''' Button3_Click passes to Log_Put.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Used for Log_Put after a save commits.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Page_Load replaces this with the session's Param_Struct; when the session has none, the
    ''' redirect ends the request before pm is read.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    ''' <summary>
    ''' Fields are named after the kind, seq, title and table01 to table10 columns of csv_tblnm,
    ''' whose INSERT in 保存処理 covers table01 to table30.
    ''' </summary>
    Structure HEAD
        Dim KIND As String      'CSV形式名称(unique)
        Dim SEQ As Integer      '連番
        Dim TITLE As String     '表題
        Dim TABLE01 As String   '対象表１
        Dim TABLE02 As String   '対象表２
        Dim TABLE03 As String   '対象表３
        Dim TABLE04 As String   '対象表４
        Dim TABLE05 As String   '対象表５
        Dim TABLE06 As String   '対象表６
        Dim TABLE07 As String   '対象表７
        Dim TABLE08 As String   '対象表８
        Dim TABLE09 As String   '対象表９
        Dim TABLE10 As String   '対象表１０
        Sub init()
            KIND = ""
            SEQ = 0
            TITLE = ""
            TABLE01 = ""
            TABLE02 = ""
            TABLE03 = ""
            TABLE04 = ""
            TABLE05 = ""
            TABLE06 = ""
            TABLE07 = ""
            TABLE08 = ""
            TABLE09 = ""
            TABLE10 = ""
        End Sub
    End Structure
    ''' <summary>
    ''' Mirrors one csv_tblitem row. 保存処理 writes itm_no, srt, dseq and isrt all as the 1-based
    ''' lstOUT position, and use and sel as 1. 修正表示 reads back only rows with use = 1 and sel = 1,
    ''' ordered by dseq.
    ''' </summary>
    Structure BODY
        Dim KIND As String      'CSV形式名称
        Dim SEQ As Integer      '連番
        Dim ITM_NO As Integer   '項目順
        Dim TBL_NM As String    '項目テーブル名
        Dim ITM_NM As String    '項目名称（テーブルカラム名）
        Dim ITM_DSP As String   '項目名称（画面表示用）
        Dim USE As Integer      '使用
        Dim SEL As Integer      '出力対象
        Dim SRT As Integer      'ソート順
        Dim DSRT As Integer     '項目順表示
        Dim ISRT As Integer     '項目順表示使用可否
        Sub init()
            KIND = ""
            SEQ = 0
            ITM_NO = 0
            TBL_NM = ""
            ITM_NM = ""
            ITM_DSP = ""
            USE = 0
            SEL = 0
            SRT = 0
            DSRT = 0
            ISRT = 0
        End Sub
    End Structure
    ''' <summary>
    ''' One row of the 項目名 table. 使用 decides which list the entry belongs in: 0 means available, and
    ''' shown in lstIN when 表示 is 1. A value of 1 means the entry was moved to lstOUT in this
    ''' session, and 2 means 修正表示 or 修正SUB loaded it into lstOUT from a saved definition.
    ''' </summary>
    Structure tag項目名
        Dim 使用 As Long
        Dim 表示 As Long
        Dim 定義番号 As Long
        Dim 明細番号 As Long
        ''' <summary>
        ''' テーブル名 and 項目番号１ become each list item's Value as "table,column", and 項目番号２ is the code
        ''' shown at the start of the item's text.
        ''' </summary>
        Dim テーブル名 As String
        Dim 項目番号１ As String
        Dim 項目番号２ As String
        Dim 項目名 As String
        Sub init()
            使用 = 0
            表示 = 0
            定義番号 = 0
            明細番号 = 0
            テーブル名 = ""
            項目番号１ = ""
            項目番号２ = ""
            項目名 = ""
        End Sub
    End Structure
    ''' <summary>
    ''' Holds one array per 定義番号 group loaded by 項目名取得: 1000 for 保険者マスタ, then 1010 for GETUA through
    ''' 1090 for GETUF2. It also holds the view state. 様式 is the code of the last report form shown
    ''' (A, B1 … F2), 様式SUB is "H" only while the 保険者マスタ list is shown, and 選択 becomes "1" once an
    ''' output item has been chosen.
    ''' </summary>
    Structure tagHYOU
        Dim GETUA() As tag項目名
        Dim GETUB1() As tag項目名
        Dim GETUB2() As tag項目名
        Dim GETUC1() As tag項目名
        Dim GETUC2() As tag項目名
        Dim GETUC3() As tag項目名
        Dim GETUE() As tag項目名
        Dim GETUF1() As tag項目名
        Dim GETUF2() As tag項目名
        Dim 保険者マスタ() As tag項目名
        Dim 様式 As String
        Dim 様式SUB As String
        Dim 選択 As String
        ''' <summary>
        ''' Leaves 保険者マスタ as it is; 項目名取得 ReDims every array itself right after calling init.
        ''' </summary>
        Sub init()
            GETUA = Nothing
            GETUB1 = Nothing
            GETUB2 = Nothing
            GETUC1 = Nothing
            GETUC2 = Nothing
            GETUC3 = Nothing
            GETUE = Nothing
            GETUF1 = Nothing
            GETUF2 = Nothing
            様式 = ""
            様式SUB = ""
            選択 = ""
        End Sub
    End Structure
    ''' <summary>
    ''' Working copy for the current request only; handlers reload it from Session("項目名") and store
    ''' it back. IN表示 itself reassigns it from the session, so members set on it and not yet stored
    ''' before an IN表示 call can be replaced by the stored values.
    ''' </summary>
    Public 項目名 As tagHYOU

    ''' <summary>
    ''' All setup runs only on the first request; later postbacks rely on the hidden fields and on
    ''' Session("項目名") prepared here.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' Without Param the user is sent to the login page with mode=timeout;
            ' Response.Redirect ends the response, so nothing below runs for that request.
            If Session("Param") Is Nothing Then
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = CType(Session("Param"), ClsCommon.Param_Struct)
            End If
            guserid = pm.guserid
            gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
            gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
            gdiv = pm.gdiv
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            gmenu = pm.gmenu
            gikbn1 = pm.gikbn1
            gikbn2 = pm.gikbn2
            gikbn3 = pm.gikbn3
            gskbn1 = pm.gskbn1
            gskbn2 = pm.gskbn2
            gskbn3 = pm.gskbn3
            ' Copied into hidden fields because the class fields above are empty again on
            ' postbacks, and Button3_Click needs the user, year and month for the log entry.
            userid.Value = guserid
            NENDO.Value = gﾈﾝﾄﾞ
            TUKI.Value = gﾈﾝｹﾞﾂ

            ' Must run after the fields above are set, because 項目名取得 uses the prefecture and
            ' insurer numbers to find the insurer name.
            MIENAI_SET_FIRST()
        End If

    End Sub
    ''' <summary>
    ''' Sets up the first screen: it loads the item definitions into the session, then reads P from
    ''' the query string. P is "修正,KIND,SEQ" to edit a saved definition or "新規,KIND" to start a new
    ''' one; without P both lists stay empty.
    ''' </summary>
    Private Sub MIENAI_SET_FIRST()

        Dim PRM As String

        bodyid.Style("background-color") = "#F0F8F1"    '画面色

        ' IN位置 and OUT位置 start at 0; IN表示 blanks them whenever it redraws lstIN.
        IN位置.Value = "0"
        OUT位置.Value = "0"

        ' On failure 項目名取得 has already put the error in MSG_STR, and the screen stays with empty
        ' lists.
        If 項目名取得() = False Then Exit Sub

        PRM = Me.Page.Request.QueryString.Get("P")
        ' QueryString.Get returns Nothing for a missing key, and Nothing = "" is True in VB, so a
        ' missing P and an empty P both take this branch.
        If PRM = "" Then
        Else
            '処理区分，（ＣＳＶ形式，KIND），（定義番号，SEQ）
            Dim Spl() As String
            ' Example: P = "修正,K01,3" gives Spl = {"修正","K01","3"}, so KIND becomes K01 and
            ' TEIGINO becomes 3.
            Spl = PRM.Split(",")
            '新規画面（KND）
            Select Case Spl(0)
                ' Edit mode: 修正表示 fills the title and lstOUT, then opens the list of the form that
                ' the first restored item belongs to.
                Case "修正"
                    ' MODE 2 makes 保存処理 delete the rows under this KIND and SEQ and insert the new
                    ' ones under the same SEQ.
                    MODE.Value = "2"
                    KIND.Value = Spl(1)
                    TEIGINO.Value = Spl(2)
                    新規修正.Text = "※修正"
                    修正表示()
                Case "新規"
                    ' MODE 1 makes 保存処理 take the next free SEQ for this KIND, and TEIGINO 0 marks
                    ' that nothing is saved yet. 別名保存 is hidden because an ordinary save already
                    ' goes to a new SEQ here.
                    MODE.Value = "1"
                    KIND.Value = Spl(1)
                    TEIGINO.Value = "0"
                    新規修正.Text = "※新規"
                    別名保存.Visible = False

                    ' A new definition opens on the A form's item list.
                    IN表示("月報Ａ表")
                Case Else
            End Select
        End If

    End Sub

    ''' <summary>
    ''' 確認番号 is 1 from 全解除, 2 from 保存 and 3 from 別名保存. Values 2 and 3 both lead to 保存処理. What
    ''' separates them is MODE, which is set to "1" here for value 3.
    ''' </summary>
    Private Sub 確認処理(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If 確認番号.Value = "1" Then 処理.Value = "全解除処理"
        If 確認番号.Value = "2" Then 処理.Value = "保存処理"
        If 確認番号.Value = "3" Then
            処理.Value = "保存処理"
            MODE.Value = "1"
        End If
    End Sub
    ''' <summary>
    ''' Clears 処理, so Button3_Click finds no action to run.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        処理.Value = ""
    End Sub

    ''' <summary>
    ''' Runs the action that 確認処理 stored in 処理. The three checks follow one another and do not
    ''' exclude each other. A successful 保存処理 sets 処理 to "終了処理", so the third check then calls 終了 in
    ''' the same request and the page moves to CSV選択画面.aspx.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If 処理.Value = "全解除処理" Then
            全解除処理()
        End If
        If 処理.Value = "保存処理" Then
            ' The log is written only when the save commits. The title gets the same comma and
            ' quote replacements that 保存処理 applies before storing it, and 処理内容 holds 登録, 更新 or
            ' 別名保存.
            If 保存処理() = True Then
                '操作のログを取る
                cm.Log_Put(userid.Value, NENDO.Value, TUKI.Value, 保険者名.Value, "事業月報", "月報ＣＳＶ" & 処理内容.Value & ":" & 設定名.Text.Replace(",", "，").Replace("'", "’"), "")
            End If
        End If
        If 処理.Value = "終了処理" Then
            終了()
        End If
        処理.Value = ""
    End Sub
    ''' <summary>
    ''' Rebuilds lstOUT for a saved definition. It matches each saved csv_tblitem row against the
    ''' item arrays of a local copy of the session tagHYOU and marks matches 使用 = 2, so IN表示 leaves
    ''' them out of lstIN. It then stores the copy and shows the form of the first matched row.
    ''' </summary>
    Private Function 修正表示() As Boolean
        Dim ODBC As OdbcDbIf = New OdbcDbIf
        Dim flg As Boolean = False
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim sql1 As String = ""
        ' Records which of tnm and hnm 修正SUB has already added. Each array loop below calls 修正SUB
        ' for such a row, yet each name reaches lstOUT at most once; 修正SUB scans indexes 0 to 9.
        Dim 項目BUF() As String = New String(10) {}
        Dim 戻値 As Boolean = False
        ' Shadows the page field; the page field is refreshed only when IN表示 reads the stored copy
        ' at the end.
        Dim 項目名 As tagHYOU
        項目名 = CType(Session("項目名"), tagHYOU)
        Try
            ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
            flg = True

            'csv_tblnm
            sql = ""
            sql += "SELECT * FROM csv_tblnm"
            ' KIND is quoted with doubled single quotes. TEIGINO goes through CInt, so a
            ' non-numeric value throws and ends up in MSG_STR.
            sql += " WHERE KIND = '" & KIND.Value.Replace("'", "''") & "'"
            sql += "   AND SEQ  = " & CInt(TEIGINO.Value)
            ODR = ODBC.ExecuteSql2(sql, -1)
            ' When no header row exists, the title box keeps its current text and the item query
            ' still runs.
            If ODR.HasRows = True Then
                ODR.Read()
                設定名.Text = ODR.Item("title")
            End If
            ODR.Close()
            'csv_tblitem
            sql = ""
            sql += "SELECT *"
            sql += "  FROM csv_tblitem"
            sql += " WHERE KIND = '" & KIND.Value.Replace("'", "''") & "'"
            sql += "   AND SEQ  = " & CInt(TEIGINO.Value)
            ' Only rows saved with use and sel both 1 are restored. Ordering by dseq returns them
            ' in the lstOUT order that 保存処理 recorded.
            sql += "   AND USE = 1 AND SEL = 1"
            sql += "   ORDER BY dseq"
            ODR = ODBC.ExecuteSql2(sql, -1)
            If ODR.HasRows = True Then
                ' One pass per saved item; each row is tried against every array in turn, A
                ' through F2.
                Do While ODR.Read()
                    With 項目名

                        ' Inside one array the first entry with the same table and column wins,
                        ' and Exit For ends that array's search.
                        For i As Integer = 0 To .GETUA.Length - 1
                            With .GETUA(i)
                                Select Case ODR.Item("itm_nm")
                                    ' tnm and hnm go to 修正SUB, which takes them from the 保険者マスタ
                                    ' array instead of the form arrays.
                                    Case "tnm", "hnm"
                                        修正SUB(項目BUF, ODR.Item("itm_nm").ToString.ToLower, 項目名)
                                    Case Else
                                        ' This comparison is exact, without the lowercasing used
                                        ' by lstIN_DEL and lstOUT_DEL.
                                        If .テーブル名 = ODR.Item("tbl_nm") And .項目番号１ = ODR.Item("itm_nm") Then
                                            ' Display text: 項目番号２ is trimmed, padded or cut to 7
                                            ' characters by LSet and made full-width by StrConv,
                                            ' then ":" and the item name follow. For example, "A1"
                                            ' becomes "Ａ１" plus five full-width spaces, then ":"
                                            ' and the name.
                                            lstOUT.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                            ' Every other handler splits this "table,column" Value
                                            ' on the comma to find the entry again.
                                            lstOUT.Items(lstOUT.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                                            ' 使用 = 2 keeps the entry out of lstIN, and lstOUT_DEL
                                            ' can still set it back to 0.
                                            .使用 = 2
                                            ' sql1 keeps only the first form that matched, so the
                                            ' list opened afterwards belongs to the earliest
                                            ' matching row in dseq order; for that row, A comes
                                            ' before the later arrays.
                                            If sql1 = "" Then
                                                sql1 = "月報Ａ表"
                                                項目名.選択 = "1"
                                                項目名.様式 = "A"
                                            End If
                                            Exit For
                                        End If
                                End Select

                            End With
                        Next
                        ' Same matching for B1; a row already matched in GETUA is still tried
                        ' here.
                        For i As Integer = 0 To .GETUB1.Length - 1
                            With .GETUB1(i)
                                Select Case ODR.Item("itm_nm")
                                    Case "tnm", "hnm"
                                        修正SUB(項目BUF, ODR.Item("itm_nm").ToString.ToLower, 項目名)
                                    Case Else
                                        If .テーブル名 = ODR.Item("tbl_nm") And .項目番号１ = ODR.Item("itm_nm") Then
                                            lstOUT.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                            lstOUT.Items(lstOUT.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                                            .使用 = 2
                                            If sql1 = "" Then
                                                sql1 = "月報Ｂ１表"
                                                項目名.選択 = "1"
                                                項目名.様式 = "B1"
                                            End If
                                            Exit For
                                        End If
                                End Select

                            End With
                        Next
                        For i As Integer = 0 To .GETUB2.Length - 1
                            With .GETUB2(i)
                                Select Case ODR.Item("itm_nm")
                                    Case "tnm", "hnm"
                                        修正SUB(項目BUF, ODR.Item("itm_nm").ToString.ToLower, 項目名)
                                    Case Else
                                        If .テーブル名 = ODR.Item("tbl_nm") And .項目番号１ = ODR.Item("itm_nm") Then
                                            lstOUT.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                            lstOUT.Items(lstOUT.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                                            .使用 = 2
                                            If sql1 = "" Then
                                                sql1 = "月報Ｂ２表"
                                                項目名.選択 = "1"
                                                項目名.様式 = "B2"
                                            End If
                                            Exit For
                                        End If
                                End Select

                            End With
                        Next
                        For i As Integer = 0 To .GETUC1.Length - 1
                            With .GETUC1(i)
                                Select Case ODR.Item("itm_nm")
                                    Case "tnm", "hnm"
                                        修正SUB(項目BUF, ODR.Item("itm_nm").ToString.ToLower, 項目名)
                                    Case Else
                                        If .テーブル名 = ODR.Item("tbl_nm") And .項目番号１ = ODR.Item("itm_nm") Then
                                            lstOUT.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                            lstOUT.Items(lstOUT.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                                            .使用 = 2
                                            If sql1 = "" Then
                                                sql1 = "月報Ｃ１表"
                                                項目名.選択 = "1"
                                                項目名.様式 = "C1"
                                            End If
                                            Exit For
                                        End If
                                End Select

                            End With
                        Next
                        For i As Integer = 0 To .GETUC2.Length - 1
                            With .GETUC2(i)
                                Select Case ODR.Item("itm_nm")
                                    Case "tnm", "hnm"
                                        修正SUB(項目BUF, ODR.Item("itm_nm").ToString.ToLower, 項目名)
                                    Case Else
                                        If .テーブル名 = ODR.Item("tbl_nm") And .項目番号１ = ODR.Item("itm_nm") Then
                                            lstOUT.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                            lstOUT.Items(lstOUT.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                                            .使用 = 2
                                            If sql1 = "" Then
                                                sql1 = "月報Ｃ２表"
                                                項目名.選択 = "1"
                                                項目名.様式 = "C2"
                                            End If
                                            Exit For
                                        End If
                                End Select

                            End With
                        Next
                        For i As Integer = 0 To .GETUC3.Length - 1
                            With .GETUC3(i)
                                Select Case ODR.Item("itm_nm")
                                    Case "tnm", "hnm"
                                        修正SUB(項目BUF, ODR.Item("itm_nm").ToString.ToLower, 項目名)
                                    Case Else
                                        If .テーブル名 = ODR.Item("tbl_nm") And .項目番号１ = ODR.Item("itm_nm") Then
                                            lstOUT.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                            lstOUT.Items(lstOUT.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                                            .使用 = 2
                                            If sql1 = "" Then
                                                sql1 = "月報Ｃ３表"
                                                項目名.選択 = "1"
                                                項目名.様式 = "C3"
                                            End If
                                            Exit For
                                        End If
                                End Select
                            End With
                        Next
                        For i As Integer = 0 To .GETUE.Length - 1
                            With .GETUE(i)
                                Select Case ODR.Item("itm_nm")
                                    Case "tnm", "hnm"
                                        修正SUB(項目BUF, ODR.Item("itm_nm").ToString.ToLower, 項目名)
                                    Case Else
                                        If .テーブル名 = ODR.Item("tbl_nm") And .項目番号１ = ODR.Item("itm_nm") Then
                                            lstOUT.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                            lstOUT.Items(lstOUT.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                                            .使用 = 2
                                            If sql1 = "" Then
                                                sql1 = "月報Ｅ表"
                                                項目名.選択 = "1"
                                                項目名.様式 = "E"
                                            End If
                                            Exit For
                                        End If
                                End Select
                            End With
                        Next

                        For i As Integer = 0 To .GETUF1.Length - 1
                            With .GETUF1(i)
                                Select Case ODR.Item("itm_nm")
                                    Case "tnm", "hnm"
                                        修正SUB(項目BUF, ODR.Item("itm_nm").ToString.ToLower, 項目名)
                                    Case Else
                                        If .テーブル名 = ODR.Item("tbl_nm") And .項目番号１ = ODR.Item("itm_nm") Then
                                            lstOUT.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                            lstOUT.Items(lstOUT.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                                            .使用 = 2
                                            If sql1 = "" Then
                                                sql1 = "月報Ｆ１表"
                                                項目名.選択 = "1"
                                                項目名.様式 = "F1"
                                            End If
                                            Exit For
                                        End If
                                End Select
                            End With
                        Next

                        ' Last array; its form becomes the opening list only when nothing matched
                        ' earlier.
                        For i As Integer = 0 To .GETUF2.Length - 1
                            With .GETUF2(i)
                                Select Case ODR.Item("itm_nm")
                                    Case "tnm", "hnm"
                                        修正SUB(項目BUF, ODR.Item("itm_nm").ToString.ToLower, 項目名)
                                    Case Else
                                        If .テーブル名 = ODR.Item("tbl_nm") And .項目番号１ = ODR.Item("itm_nm") Then
                                            lstOUT.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                            lstOUT.Items(lstOUT.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                                            .使用 = 2
                                            If sql1 = "" Then
                                                sql1 = "月報Ｆ２表"
                                                項目名.選択 = "1"
                                                項目名.様式 = "F2"
                                            End If
                                            Exit For
                                        End If
                                End Select
                            End With
                        Next
                    End With
                Loop
            End If
            ODR = Nothing

            ' The copy must be stored before IN表示, which reads the item arrays from the session,
            ' not from this local.
            If Session("項目名") IsNot Nothing Then Session.Remove("項目名")
            Session.Add("項目名", 項目名)
            ' When no row matched, sql1 is empty and IN表示 only resets the colours and clears
            ' lstIN. 様式 then stays empty from 項目名取得, so 保存処理 refuses to save until a form button
            ' is pressed.
            IN表示(sql1)
            戻値 = True
        Catch ex As Exception
            ' Errors are reported through MSG_STR with MSG_KBN "1", and the function then returns
            ' False.
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
        Finally
            ' flg is set only after Connect succeeds, so Disconnect is skipped when the connection
            ' never opened.
            If flg = True Then ODBC.Disconnect()
            ODR = Nothing
        End Try

        Return 戻値
    End Function
    ''' <summary>
    ''' Decides whether a saved definition belongs to B1 or B2 over the passed, already open
    ''' connection. Rows are read in itm_no order. The first row whose column and table match a
    ''' GETUB1 entry gives "B1", and one matching a GETUB2 entry gives "B2"; both comparisons ignore
    ''' case.
    ''' </summary>
    Private Function 様式Ｂ判定(ByVal DB As OdbcDbIf) As String
        Dim sql As String = ""
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim 様式Ｂ As String = ""
        Dim 項目名 As tagHYOU

        項目名 = CType(Session("項目名"), tagHYOU)
        Try

            'csv_tblitem
            sql = ""
            sql += "SELECT *"
            sql += "   FROM csv_tblitem"
            sql += " WHERE kind = '" & KIND.Value.Replace("'", "''") & "'"
            sql += "   AND seq = " & CInt(TEIGINO.Value)
            sql += "   AND USE = 1 AND SEL = 1"
            sql += " ORDER BY itm_no"
            ODR = DB.ExecuteSql2(sql, -1)
            ' When no row matches either array, the assignment after the loop returns "B1".
            If ODR.HasRows = True Then
                Do While ODR.Read()
                    With ODR
                        Select Case .Item("itm_nm").ToString.ToLower
                            ' Rows with an empty itm_nm are skipped.
                            Case ""
                            Case Else
                                With 項目名
                                    For j As Integer = 0 To .GETUB1.Length - 1
                                        If ODR.Item("itm_nm").ToString.ToLower = .GETUB1(j).項目番号１.ToLower And _
                                            ODR.Item("tbl_nm").ToString.ToLower = .GETUB1(j).テーブル名.ToLower Then
                                            'B1
                                            様式Ｂ = "B1"
                                            ' Exit Try leaves through Finally at once and skips
                                            ' the "B1" default, so the match found here is the
                                            ' value returned.
                                            Exit Try
                                        End If
                                    Next
                                    For j As Integer = 0 To .GETUB2.Length - 1
                                        If ODR.Item("itm_nm").ToString.ToLower = .GETUB2(j).項目番号１.ToLower And _
                                            ODR.Item("tbl_nm").ToString.ToLower = .GETUB2(j).テーブル名.ToLower Then
                                            'B2
                                            様式Ｂ = "B2"
                                            Exit Try
                                        End If
                                    Next
                                End With

                        End Select
                    End With
                Loop
            End If
            様式Ｂ = "B1"

        Catch ex As Exception
            ' On error the default is never reached, so the result is the empty string it started
            ' with.
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
        Finally
            ' The reader is closed here on every path, including the Exit Try ones.
            If ODR IsNot Nothing Then
                ODR.Close()
                ODR = Nothing
            End If

        End Try
        Return 様式Ｂ
    End Function
    ''' <summary>
    ''' Adds a tnm or hnm column from the 保険者マスタ array to lstOUT once per edit. BUF holds the names
    ''' already handled: an empty or Nothing slot takes the new name (Nothing = "" is True in VB),
    ''' and a slot holding the same name ends the search. The function returns True for tnm and hnm,
    ''' and False with no change for anything else.
    ''' </summary>
    Private Function 修正SUB(ByRef BUF() As String, ByVal ITEM As String, ByRef 項目名 As tagHYOU) As Boolean
        修正SUB = False
        Select Case ITEM
            Case "tnm", "hnm"
                修正SUB = True

                '項目番号1入れるとこ探す
                Dim i As Integer = 0
                Do
                    ' BUF fills from index 0 without gaps, so reaching an empty slot means the
                    ' name was not seen before.
                    If BUF(i) = "" Then
                        BUF(i) = ITEM
                        ' Only the first 保険者マスタ entry whose 項目番号１ equals the lowercase name is
                        ' added. When none does, the name is still recorded in BUF and nothing
                        ' appears in lstOUT.
                        For j As Integer = 0 To 項目名.保険者マスタ.Length - 1
                            With 項目名.保険者マスタ(j)
                                If .項目番号１ = ITEM Then

                                    lstOUT.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                    lstOUT.Items(lstOUT.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                                    .使用 = 2
                                    Exit For
                                End If
                            End With
                        Next

                        Exit Do
                    End If

                    If BUF(i) = ITEM Then
                        'すでにある
                        Exit Do
                    End If
                    ' Indexes 0 to 9 are scanned; BUF's eleventh slot is never reached.
                    i = i + 1
                Loop While i <= 9

        End Select
    End Function
    ''' <summary>
    ''' Loads every selectable column group into the page field and stores it in the session. Each
    ''' group comes from 項目名 for one 定義番号, ordered by 明細番号, and every entry starts with 使用 = 0. The
    ''' function returns True only when all queries succeed.
    ''' </summary>
    Private Function 項目名取得() As Boolean
        Dim ODBC As OdbcDbIf = New OdbcDbIf
        Dim flg As Boolean = False
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim count As Integer = 0        '項目名件数

        項目名取得 = False

        項目名.init()

        Try
            ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
            flg = True

            '保険者マスタ取得
            sql = "SELECT HNM FROM 保険者マスタ WHERE TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' The insurer name found for the session's prefecture and insurer numbers goes into
            ' 保険者名, which Button3_Click writes to the log; when no row matches, the field keeps
            ' its value.
            ODR = ODBC.ExecuteSql2(sql, -1)
            If ODR.HasRows = True Then
                ODR.Read()
                保険者名.Value = ODR.Item("HNM")
            End If
            ODR = Nothing

            count = 0
            ' ReDim to one element first, so the array is never Nothing even when the query
            ' returns no rows, and the .Length loops elsewhere can run. That empty element has 表示
            ' = 0 and is never listed in lstIN.
            ReDim 項目名.保険者マスタ(0)
            '項目名取得 
            sql = "SELECT * FROM 項目名 WHERE 定義番号=1000 ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)

            If ODR.HasRows = True Then
                Do While ODR.Read()
                    ' ReDim Preserve grows the array by one for each row and keeps earlier
                    ' entries; count is the index being written, so the third row gets count 2 and
                    ' the array length becomes 3.
                    ReDim Preserve 項目名.保険者マスタ(count)
                    With 項目名.保険者マスタ(count)
                        .使用 = 0
                        ' 表示 decides whether IN表示 offers the entry at all; only 1 is listed.
                        .表示 = ODR.Item("表示")
                        .定義番号 = ODR.Item("定義番号")
                        .明細番号 = ODR.Item("明細番号")
                        .テーブル名 = ODR.Item("テーブル名")
                        .項目番号１ = ODR.Item("項目番号１")
                        .項目番号２ = ODR.Item("項目番号２")
                        .項目名 = ODR.Item("項目名")
                    End With
                    count = count + 1
                Loop
            End If
            ODR = Nothing

            count = 0
            ' Same pattern for each report form: 1010 → GETUA, 1020 → GETUB1, 1030 → GETUB2, 1040
            ' → GETUC1, 1050 → GETUC2, 1060 → GETUC3, 1070 → GETUE, 1080 → GETUF1, 1090 → GETUF2.
            ReDim 項目名.GETUA(0)
            '項目名取得 
            sql = "SELECT * FROM 項目名 WHERE 定義番号=1010 ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)

            If ODR.HasRows = True Then
                Do While ODR.Read()
                    ReDim Preserve 項目名.GETUA(count)
                    With 項目名.GETUA(count)
                        .使用 = 0
                        .表示 = ODR.Item("表示")
                        .定義番号 = ODR.Item("定義番号")
                        .明細番号 = ODR.Item("明細番号")
                        .テーブル名 = ODR.Item("テーブル名")
                        .項目番号１ = ODR.Item("項目番号１")
                        .項目番号２ = ODR.Item("項目番号２")
                        .項目名 = ODR.Item("項目名")
                    End With
                    count = count + 1
                Loop
            End If
            ODR = Nothing

            count = 0
            ReDim 項目名.GETUB1(0)
            '項目名取得 
            sql = "SELECT * FROM 項目名 WHERE 定義番号=1020 ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)

            If ODR.HasRows = True Then
                Do While ODR.Read()
                    ReDim Preserve 項目名.GETUB1(count)
                    With 項目名.GETUB1(count)
                        .使用 = 0
                        .表示 = ODR.Item("表示")
                        .定義番号 = ODR.Item("定義番号")
                        .明細番号 = ODR.Item("明細番号")
                        .テーブル名 = ODR.Item("テーブル名")
                        .項目番号１ = ODR.Item("項目番号１")
                        .項目番号２ = ODR.Item("項目番号２")
                        .項目名 = ODR.Item("項目名")
                    End With
                    count = count + 1
                Loop
            End If
            ODR = Nothing

            count = 0
            ReDim 項目名.GETUB2(0)
            '項目名取得 
            sql = "SELECT * FROM 項目名 WHERE 定義番号=1030 ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)

            If ODR.HasRows = True Then
                Do While ODR.Read()
                    ReDim Preserve 項目名.GETUB2(count)
                    With 項目名.GETUB2(count)
                        .使用 = 0
                        .表示 = ODR.Item("表示")
                        .定義番号 = ODR.Item("定義番号")
                        .明細番号 = ODR.Item("明細番号")
                        .テーブル名 = ODR.Item("テーブル名")
                        .項目番号１ = ODR.Item("項目番号１")
                        .項目番号２ = ODR.Item("項目番号２")
                        .項目名 = ODR.Item("項目名")
                    End With
                    count = count + 1
                Loop
            End If
            ODR = Nothing

            count = 0
            ReDim 項目名.GETUC1(0)
            '項目名取得 
            sql = "SELECT * FROM 項目名 WHERE 定義番号=1040 ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)

            If ODR.HasRows = True Then
                Do While ODR.Read()
                    ReDim Preserve 項目名.GETUC1(count)
                    With 項目名.GETUC1(count)
                        .使用 = 0
                        .表示 = ODR.Item("表示")
                        .定義番号 = ODR.Item("定義番号")
                        .明細番号 = ODR.Item("明細番号")
                        .テーブル名 = ODR.Item("テーブル名")
                        .項目番号１ = ODR.Item("項目番号１")
                        .項目番号２ = ODR.Item("項目番号２")
                        .項目名 = ODR.Item("項目名")
                    End With
                    count = count + 1
                Loop
            End If
            ODR = Nothing

            count = 0
            ReDim 項目名.GETUC2(0)
            '項目名取得 
            sql = "SELECT * FROM 項目名 WHERE 定義番号=1050 ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)

            If ODR.HasRows = True Then
                Do While ODR.Read()
                    ReDim Preserve 項目名.GETUC2(count)
                    With 項目名.GETUC2(count)
                        .使用 = 0
                        .表示 = ODR.Item("表示")
                        .定義番号 = ODR.Item("定義番号")
                        .明細番号 = ODR.Item("明細番号")
                        .テーブル名 = ODR.Item("テーブル名")
                        .項目番号１ = ODR.Item("項目番号１")
                        .項目番号２ = ODR.Item("項目番号２")
                        .項目名 = ODR.Item("項目名")
                    End With
                    count = count + 1
                Loop
            End If
            ODR = Nothing

            count = 0
            ReDim 項目名.GETUC3(0)
            '項目名取得 
            sql = "SELECT * FROM 項目名 WHERE 定義番号=1060 ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)

            If ODR.HasRows = True Then
                Do While ODR.Read()
                    ReDim Preserve 項目名.GETUC3(count)
                    With 項目名.GETUC3(count)
                        .使用 = 0
                        .表示 = ODR.Item("表示")
                        .定義番号 = ODR.Item("定義番号")
                        .明細番号 = ODR.Item("明細番号")
                        .テーブル名 = ODR.Item("テーブル名")
                        .項目番号１ = ODR.Item("項目番号１")
                        .項目番号２ = ODR.Item("項目番号２")
                        .項目名 = ODR.Item("項目名")
                    End With
                    count = count + 1
                Loop
            End If
            ODR = Nothing

            count = 0
            ReDim 項目名.GETUE(0)
            '項目名取得 
            sql = "SELECT * FROM 項目名 WHERE 定義番号=1070 ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)

            If ODR.HasRows = True Then
                Do While ODR.Read()
                    ReDim Preserve 項目名.GETUE(count)
                    With 項目名.GETUE(count)
                        .使用 = 0
                        .表示 = ODR.Item("表示")
                        .定義番号 = ODR.Item("定義番号")
                        .明細番号 = ODR.Item("明細番号")
                        .テーブル名 = ODR.Item("テーブル名")
                        .項目番号１ = ODR.Item("項目番号１")
                        .項目番号２ = ODR.Item("項目番号２")
                        .項目名 = ODR.Item("項目名")
                    End With
                    count = count + 1
                Loop
            End If
            ODR = Nothing

            count = 0
            ReDim 項目名.GETUF1(0)
            '項目名取得 
            sql = "SELECT * FROM 項目名 WHERE 定義番号=1080 ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)

            If ODR.HasRows = True Then
                Do While ODR.Read()
                    ReDim Preserve 項目名.GETUF1(count)
                    With 項目名.GETUF1(count)
                        .使用 = 0
                        .表示 = ODR.Item("表示")
                        .定義番号 = ODR.Item("定義番号")
                        .明細番号 = ODR.Item("明細番号")
                        .テーブル名 = ODR.Item("テーブル名")
                        .項目番号１ = ODR.Item("項目番号１")
                        .項目番号２ = ODR.Item("項目番号２")
                        .項目名 = ODR.Item("項目名")
                    End With
                    count = count + 1
                Loop
            End If
            ODR = Nothing

            count = 0
            ReDim 項目名.GETUF2(0)
            '項目名取得 
            sql = "SELECT * FROM 項目名 WHERE 定義番号=1090 ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)

            If ODR.HasRows = True Then
                Do While ODR.Read()
                    ReDim Preserve 項目名.GETUF2(count)
                    With 項目名.GETUF2(count)
                        .使用 = 0
                        .表示 = ODR.Item("表示")
                        .定義番号 = ODR.Item("定義番号")
                        .明細番号 = ODR.Item("明細番号")
                        .テーブル名 = ODR.Item("テーブル名")
                        .項目番号１ = ODR.Item("項目番号１")
                        .項目番号２ = ODR.Item("項目番号２")
                        .項目名 = ODR.Item("項目名")
                    End With
                    count = count + 1
                Loop
            End If
            ODR = Nothing

            ' Replacing the stored copy means each fresh load starts with every 使用 flag at 0.
            If Session("項目名") IsNot Nothing Then Session.Remove("項目名")
            Session.Add("項目名", 項目名)
            項目名取得 = True

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
        Finally
            If flg = True Then ODBC.Disconnect()
            ODR = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Redraws lstIN for one source, where 表 is a form title such as "月報Ａ表" or "保険者マスタ". It reloads
    ''' the page field from the session and lists entries with 使用 = 0 and 表示 = 1. It then highlights
    ''' the matching button, records the form in 様式 (or "H" in 様式SUB) and stores the copy back. An
    ''' unknown 表, "" included, only resets the colours and empties lstIN. Callers do not check the
    ''' return value.
    ''' </summary>
    Private Function IN表示(ByVal 表 As String) As Boolean
        IN表示 = False
        ' Without the session copy nothing is redrawn, and lstIN keeps its earlier items.
        If Session("項目名") Is Nothing Then
            IN表示 = False
            Exit Function
        End If

        Try
            '初期表示
            BtnA.Style("background-color") = "#87CEEB"
            ' Every button first gets the idle colour, and the chosen one is switched to the
            ' highlight colour below, so one button at most is highlighted.
            BtnB.Style("background-color") = "#87CEEB"
            BtnB2.Style("background-color") = "#87CEEB"
            BtnC1.Style("background-color") = "#87CEEB"
            BtnC2.Style("background-color") = "#87CEEB"
            BtnC3.Style("background-color") = "#87CEEB"
            BtnE.Style("background-color") = "#87CEEB"
            BtnF1.Style("background-color") = "#87CEEB"
            BtnF2.Style("background-color") = "#87CEEB"
            '保険者マスタ
            BtnH.Style("background-color") = "#87CEEB"
            項目名 = CType(Session("項目名"), tagHYOU)

            ' Blanking IN位置 and OUT位置 here is why BtnL_Click saves OUT位置 before calling
            ' lstOUT_DEL.
            lstIN.Items.Clear()
            IN位置.Value = ""
            OUT位置.Value = ""

            項目名.様式SUB = ""
            ' 様式SUB has just been cleared, so it is "H" only after the 保険者マスタ case. The form cases
            ' set 様式. The 保険者マスタ case leaves 様式 at the last form, and 保存処理 needs 様式 to be
            ' non-empty.
            Select Case 表
                Case "月報Ａ表"

                    For i As Integer = 0 To 項目名.GETUA.Length - 1
                        With 項目名.GETUA(i)
                            ' 使用 = 0 excludes entries already in lstOUT (values 1 and 2); 表示 = 1
                            ' excludes hidden entries and the empty placeholder element.
                            If .使用 = 0 And .表示 = 1 Then
                                lstIN.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                lstIN.Items(lstIN.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                            End If

                        End With
                    Next
                    'ボタン色
                    BtnA.Style("background-color") = "#66FF00"
                    項目名.様式 = "A"
                Case "月報Ｂ１表"

                    For i As Integer = 0 To 項目名.GETUB1.Length - 1
                        With 項目名.GETUB1(i)
                            If .使用 = 0 And .表示 = 1 Then
                                lstIN.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                lstIN.Items(lstIN.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                            End If

                        End With
                    Next
                    'B表ボタン色
                    BtnB.Style("background-color") = "#66FF00"
                    項目名.様式 = "B1"

                Case "月報Ｂ２表"
                    For i As Integer = 0 To 項目名.GETUB2.Length - 1
                        With 項目名.GETUB2(i)
                            If .使用 = 0 And .表示 = 1 Then
                                lstIN.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                lstIN.Items(lstIN.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                            End If

                        End With
                    Next
                    'B表ボタン色
                    BtnB2.Style("background-color") = "#66FF00"
                    項目名.様式 = "B2"
                Case "月報Ｃ１表"
                    For i As Integer = 0 To 項目名.GETUC1.Length - 1
                        With 項目名.GETUC1(i)
                            If .使用 = 0 And .表示 = 1 Then
                                lstIN.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                lstIN.Items(lstIN.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                            End If

                        End With
                    Next
                    'ボタン色
                    BtnC1.Style("background-color") = "#66FF00"
                    項目名.様式 = "C1"
                Case "月報Ｃ２表"
                    For i As Integer = 0 To 項目名.GETUC2.Length - 1
                        With 項目名.GETUC2(i)
                            If .使用 = 0 And .表示 = 1 Then
                                lstIN.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                lstIN.Items(lstIN.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                            End If

                        End With
                    Next
                    'ボタン色
                    BtnC2.Style("background-color") = "#66FF00"
                    項目名.様式 = "C2"
                Case "月報Ｃ３表"
                    For i As Integer = 0 To 項目名.GETUC3.Length - 1
                        With 項目名.GETUC3(i)
                            If .使用 = 0 And .表示 = 1 Then
                                lstIN.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                lstIN.Items(lstIN.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                            End If
                        End With
                    Next
                    'ボタン色
                    BtnC3.Style("background-color") = "#66FF00"
                    項目名.様式 = "C3"
                Case "月報Ｅ表"
                    For i As Integer = 0 To 項目名.GETUE.Length - 1
                        With 項目名.GETUE(i)
                            If .使用 = 0 And .表示 = 1 Then
                                lstIN.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                lstIN.Items(lstIN.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                            End If
                        End With
                    Next
                    'ボタン色
                    BtnE.Style("background-color") = "#66FF00"
                    項目名.様式 = "E"

                Case "月報Ｆ１表"
                    For i As Integer = 0 To 項目名.GETUF1.Length - 1
                        With 項目名.GETUF1(i)
                            If .使用 = 0 And .表示 = 1 Then
                                lstIN.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                lstIN.Items(lstIN.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                            End If
                        End With
                    Next
                    'ボタン色
                    BtnF1.Style("background-color") = "#66FF00"
                    項目名.様式 = "F1"

                Case "月報Ｆ２表"
                    For i As Integer = 0 To 項目名.GETUF2.Length - 1
                        With 項目名.GETUF2(i)
                            If .使用 = 0 And .表示 = 1 Then
                                lstIN.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                lstIN.Items(lstIN.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                            End If
                        End With
                    Next
                    'ボタン色
                    BtnF2.Style("background-color") = "#66FF00"
                    項目名.様式 = "F2"
                ' This case sets only 様式SUB, which is why 全解除処理 and lstOUT_DEL test 様式SUB before
                ' 様式 when choosing which list to redraw.
                Case "保険者マスタ"
                    For i As Integer = 0 To 項目名.保険者マスタ.Length - 1
                        With 項目名.保険者マスタ(i)
                            If .使用 = 0 And .表示 = 1 Then
                                lstIN.Items.Add(StrConv(LSet(Trim(.項目番号２), 7), VbStrConv.Wide, 0) & ":" & .項目名)
                                lstIN.Items(lstIN.Items.Count - 1).Value = Trim(.テーブル名) & "," & Trim(.項目番号１)
                            End If
                        End With
                    Next
                    'ボタン色
                    BtnH.Style("background-color") = "#66FF00"
                    項目名.様式SUB = "H"
            End Select
            'Session領域削除
            Session.Remove("項目名")
            ' Stored back so the new 様式 and 様式SUB reach later postbacks.
            Session.Add("項目名", 項目名)
        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Lists the columns of one table through DB.GetSchema, with the name lowercased (for example
    ''' "GETUA0" becomes "getua0"), into parallel arrays: W1 gets COLUMN_NAME and W2 gets TYPE_NAME
    ''' at the same index. Both arrays are first sized to one element, so with no schema rows each
    ''' holds a single Nothing. Any error is rethrown with the "HYOU_GET" prefix and reaches the
    ''' *設定_SUB caller's Catch.
    ''' </summary>
    Private Function HYOU_GET(ByVal DB As OdbcDbIf, ByVal TBL_NM As String, ByRef W1() As String, ByRef W2() As String) As Boolean
        HYOU_GET = False
        Dim hyou As New DataTable
        Dim cnt As Integer = 0
        Try
            ReDim W1(0)
            ReDim W2(0)
            hyou = DB.GetSchema(TBL_NM.ToLower())
            For i As Integer = 0 To hyou.Rows.Count - 1
                Dim tn As String = hyou.Rows(i)("TYPE_NAME")
                Dim cn As String = hyou.Rows(i)("COLUMN_NAME").ToString
                ' Both arrays grow together, so W1(k) and W2(k) always describe the same column.
                ReDim Preserve W1(cnt)
                ReDim Preserve W2(cnt)
                W1(cnt) = cn
                W2(cnt) = tn
                cnt = cnt + 1
            Next

            hyou = Nothing
            HYOU_GET = True
        Catch ex As Exception
            Throw New Exception("HYOU_GET " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns True for every form code, so each form button below always redraws lstIN.
    ''' </summary>
    Private Function 様式チェック(ByVal 様式 As String) As Boolean
        様式チェック = True

    End Function
    ''' <summary>
    ''' Form buttons only redraw lstIN; lstOUT and the 使用 flags stay as they are, so items from
    ''' several forms can sit in lstOUT together.
    ''' </summary>
    Private Sub BtnA_Click(sender As Object, e As EventArgs) Handles BtnA.Click
        If 様式チェック("A") = True Then
            IN表示("月報Ａ表")
        End If
    End Sub
    Private Sub BtnB_Click(sender As Object, e As EventArgs) Handles BtnB.Click
        If 様式チェック("B1") = True Then
            IN表示("月報Ｂ１表")
        End If
    End Sub

    Private Sub BtnB2_Click(sender As Object, e As EventArgs) Handles BtnB2.Click
        If 様式チェック("B2") = True Then
            IN表示("月報Ｂ２表")
        End If
    End Sub
    Private Sub BtnC1_Click(sender As Object, e As EventArgs) Handles BtnC1.Click
        If 様式チェック("C1") = True Then
            IN表示("月報Ｃ１表")
        End If
    End Sub
    Private Sub BtnC2_Click(sender As Object, e As EventArgs) Handles BtnC2.Click
        If 様式チェック("C2") = True Then
            IN表示("月報Ｃ２表")
        End If
    End Sub

    Private Sub BtnC3_Click(sender As Object, e As EventArgs) Handles BtnC3.Click
        If 様式チェック("C3") = True Then
            IN表示("月報Ｃ３表")
        End If
    End Sub

    Private Sub BtnE_Click(sender As Object, e As EventArgs) Handles BtnE.Click
        If 様式チェック("E") = True Then
            IN表示("月報Ｅ表")
        End If
    End Sub

    Private Sub BtnF1_Click(sender As Object, e As EventArgs) Handles BtnF1.Click
        If 様式チェック("F1") = True Then
            IN表示("月報Ｆ１表")
        End If
    End Sub
    Private Sub BtnF2_Click(sender As Object, e As EventArgs) Handles BtnF2.Click
        If 様式チェック("F2") = True Then
            IN表示("月報Ｆ２表")
        End If
    End Sub
    '保険者マスタ
    Private Sub BtnH_Click(sender As Object, e As EventArgs) Handles BtnH.Click
        ' There is no 様式チェック call here; the 保険者マスタ list keeps 様式 from the last form shown.
        IN表示("保険者マスタ")

    End Sub

    ''' <summary>
    ''' This only selects the items; BtnR then moves every selected item through lstIN_DEL.
    ''' </summary>
    Private Sub 全選択_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全選択.Click
        For i As Integer = 0 To lstIN.Items.Count - 1
            lstIN.Items(i).Selected = True
        Next
    End Sub
    ''' <summary>
    ''' Only asks for confirmation. 全解除処理 runs later from Button3_Click, once 確認処理 has turned 確認番号 1
    ''' into 処理 "全解除処理".
    ''' </summary>
    Private Sub 全解除_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全解除.Click
        確認MES1.Text = "　　　　　　全ての設定を解除します。"
        確認MES2.Text = ""
        確認番号.Value = "1"
        確認YesNo.Show()
    End Sub
    ''' <summary>
    ''' Moves all selected lstIN items into lstOUT.
    ''' </summary>
    Private Sub BtnR_Click(sender As Object, e As EventArgs) Handles BtnR.Click

        lstIN_DEL()

    End Sub
    ''' <summary>
    ''' Moves one selected lstOUT item back. OUT位置 is read first because lstOUT_DEL redraws lstIN
    ''' through IN表示, which blanks it. A value above 0 is put back afterwards, so "4" stays "4",
    ''' while "0" or "" (Val gives 0) stays blank.
    ''' </summary>
    Protected Sub BtnL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnL.Click
        Dim pos As Long
        pos = Val(OUT位置.Value)
        lstOUT_DEL()
        If pos > 0 Then
            OUT位置.Value = pos
        End If
    End Sub
    ''' <summary>
    ''' Sets every entry of every array back to 使用 = 0 and empties lstOUT, key rows included. It
    ''' then redraws lstIN for the view on show, clears 選択 and stores the copy. IN表示 reloads the
    ''' page field from the session before 選択 is cleared and stored.
    ''' </summary>
    Private Function 全解除処理() As Boolean
        全解除処理 = False
        項目名 = CType(Session("項目名"), tagHYOU)
        '単票項目再設定
        For i As Integer = 0 To 項目名.GETUA.Length - 1
            項目名.GETUA(i).使用 = 0
        Next
        For i As Integer = 0 To 項目名.GETUB1.Length - 1
            項目名.GETUB1(i).使用 = 0
        Next
        For i As Integer = 0 To 項目名.GETUB2.Length - 1
            項目名.GETUB2(i).使用 = 0
        Next
        For i As Integer = 0 To 項目名.GETUC1.Length - 1
            項目名.GETUC1(i).使用 = 0
        Next
        For i As Integer = 0 To 項目名.GETUC2.Length - 1
            項目名.GETUC2(i).使用 = 0
        Next
        For i As Integer = 0 To 項目名.GETUC3.Length - 1
            項目名.GETUC3(i).使用 = 0
        Next
        For i As Integer = 0 To 項目名.GETUE.Length - 1
            項目名.GETUE(i).使用 = 0
        Next
        For i As Integer = 0 To 項目名.GETUF1.Length - 1
            項目名.GETUF1(i).使用 = 0
        Next
        For i As Integer = 0 To 項目名.GETUF2.Length - 1
            項目名.GETUF2(i).使用 = 0
        Next
        For i As Integer = 0 To 項目名.保険者マスタ.Length - 1
            項目名.保険者マスタ(i).使用 = 0
        Next

        lstOUT.Items.Clear()
        ' The 保険者マスタ view is tested first because 様式 then still names the last form.
        If 項目名.様式SUB = "H" Then
            IN表示("保険者マスタ")
        Else
            Select Case 項目名.様式
                Case "A"
                    IN表示("月報Ａ表")
                Case "B1"
                    IN表示("月報Ｂ１表")
                Case "B2"
                    IN表示("月報Ｂ２表")
                Case "C1"
                    IN表示("月報Ｃ１表")
                Case "C2"
                    IN表示("月報Ｃ２表")
                Case "C3"
                    IN表示("月報Ｃ３表")
                Case "E"
                    IN表示("月報Ｅ表")
                Case "F1"
                    IN表示("月報Ｆ１表")
                Case "F2"
                    IN表示("月報Ｆ２表")
            End Select
        End If
        項目名.選択 = ""

        'Session領域削除
        Session.Remove("項目名")
        Session.Add("項目名", 項目名)

    End Function
    ''' <summary>
    ''' Moves the selected lstIN items into lstOUT, one per call. Each call handles the first
    ''' selected item, removes it from lstIN and calls itself for the next one, so the recursion
    ''' depth equals the number of selected items. The first move into an empty lstOUT also adds the
    ''' five key rows through SYOKAI_ADD.
    ''' </summary>
    Private Function lstIN_DEL() As Boolean
        lstIN_DEL = False
        Dim しーぶい() As String = Nothing

        ' No selection ends the recursion; the innermost call always returns here with False.
        If lstIN.SelectedIndex < 0 Then
            lstIN_DEL = False
            Exit Function
        End If
        lstIN_DEL = False
        項目名 = CType(Session("項目名"), tagHYOU)
        Try

            ' Scanning from the top, the first selected item is the one this level moves.
            For i As Integer = 0 To lstIN.Items.Count - 1

                If lstIN.Items(i).Selected = True Then
                    しーぶい = Split(lstIN.Items(i).Value, ",")

                    ' The entry is found by column name only (the part after the comma,
                    ' lowercased), in the array of the view on show: 保険者マスタ when 様式SUB is "H",
                    ' otherwise the array named by 様式.
                    If 項目名.様式SUB = "H" Then
                        '出力項目SUB
                        For j As Integer = 0 To 項目名.保険者マスタ.Length - 1
                            If しーぶい(1).ToLower = 項目名.保険者マスタ(j).項目番号１.ToLower Then
                                項目名.保険者マスタ(j).使用 = 1
                                項目名.選択 = "1"
                                ' SYOKAI_ADD runs before the item is moved, so on an empty lstOUT
                                ' the key rows come first and the chosen item follows them.
                                SYOKAI_ADD(項目名)
                                Exit For
                            End If
                        Next
                    Else
                        ' A 様式 with no Case, such as "", finds no entry; the item is still moved
                        ' to lstOUT without any flag being set.
                        Select Case 項目名.様式
                            Case "A"
                                '出力項目A
                                For j As Integer = 0 To 項目名.GETUA.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUA(j).項目番号１.ToLower Then
                                        項目名.GETUA(j).使用 = 1
                                        項目名.選択 = "1"
                                        SYOKAI_ADD(項目名)
                                        Exit For
                                    End If
                                Next
                            Case "B1"
                                '出力項目B
                                For j As Integer = 0 To 項目名.GETUB1.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUB1(j).項目番号１.ToLower Then
                                        項目名.GETUB1(j).使用 = 1
                                        項目名.選択 = "1"
                                        SYOKAI_ADD(項目名)
                                        Exit For
                                    End If
                                Next
                            Case "B2"
                                '出力項目B
                                For j As Integer = 0 To 項目名.GETUB2.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUB2(j).項目番号１.ToLower Then
                                        項目名.GETUB2(j).使用 = 1
                                        項目名.選択 = "1"
                                        SYOKAI_ADD(項目名)
                                        Exit For
                                    End If
                                Next
                            Case "C1"
                                '出力項目C
                                For j As Integer = 0 To 項目名.GETUC1.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUC1(j).項目番号１.ToLower Then
                                        項目名.GETUC1(j).使用 = 1
                                        項目名.選択 = "1"
                                        SYOKAI_ADD(項目名)
                                        Exit For
                                    End If
                                Next
                            Case "C2"
                                '出力項目C
                                For j As Integer = 0 To 項目名.GETUC2.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUC2(j).項目番号１.ToLower Then
                                        項目名.GETUC2(j).使用 = 1
                                        項目名.選択 = "1"
                                        SYOKAI_ADD(項目名)
                                        Exit For
                                    End If
                                Next
                            Case "C3"
                                '出力項目C
                                For j As Integer = 0 To 項目名.GETUC3.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUC3(j).項目番号１.ToLower Then
                                        項目名.GETUC3(j).使用 = 1
                                        項目名.選択 = "1"
                                        SYOKAI_ADD(項目名)
                                        Exit For
                                    End If
                                Next
                            Case "E"
                                '出力項目E
                                For j As Integer = 0 To 項目名.GETUE.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUE(j).項目番号１.ToLower Then
                                        項目名.GETUE(j).使用 = 1
                                        項目名.選択 = "1"
                                        SYOKAI_ADD(項目名)
                                        Exit For
                                    End If
                                Next
                            Case "F1"
                                '出力項目F
                                For j As Integer = 0 To 項目名.GETUF1.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUF1(j).項目番号１.ToLower Then
                                        項目名.GETUF1(j).使用 = 1
                                        項目名.選択 = "1"

                                        SYOKAI_ADD(項目名)
                                        Exit For
                                    End If
                                Next
                            Case "F2"
                                '出力項目F
                                For j As Integer = 0 To 項目名.GETUF2.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUF2(j).項目番号１.ToLower Then
                                        項目名.GETUF2(j).使用 = 1
                                        項目名.選択 = "1"

                                        SYOKAI_ADD(項目名)
                                        Exit For
                                    End If
                                Next
                        End Select
                    End If

                    'Session領域削除
                    Session.Remove("項目名")
                    ' Stored before the recursive call, because that call reloads the page field
                    ' from the session.
                    Session.Add("項目名", 項目名)
                    '入選択行位置
                    Dim im As Integer = -1

                    ' The insertion point is the first selected lstOUT row. im stays -1 when
                    ' nothing is selected, and the item is then appended at the end.
                    For h As Integer = 0 To lstOUT.Items.Count - 1

                        If lstOUT.Items(h).Selected = True Then
                            im = h
                            Exit For
                        End If
                    Next
                    '同上選択解除
                    lstIN.Items(i).Selected = False
                    '入力値書き換え
                    If im < 0 Then
                        ' Add and Insert take the same ListItem object that RemoveAt then drops
                        ' from lstIN; its selection was cleared first, so it does not arrive
                        ' selected.
                        lstOUT.Items.Add(lstIN.Items(i))
                    Else
                        lstOUT.Items(im).Selected = False
                        lstOUT.Items.Insert(im + 1, lstIN.Items(i))
                        ' The moved item becomes the selected row, so the next recursive call
                        ' inserts after it and several items keep their lstIN order. For example,
                        ' lstOUT X (selected), Y with P and Q selected gives X, P, Q, Y.
                        lstOUT.Items(im + 1).Selected = True
                    End If
                    ' Removing shifts later indexes, so this loop cannot continue. The recursive
                    ' call restarts from index 0, and Exit For ends this level.
                    lstIN.Items.RemoveAt(i)
                    lstIN_DEL()
                    Exit For
                End If
            Next
            ' Each level that moved an item returns True once its recursive call returns.
            lstIN_DEL = True
        Catch ex As Exception
            MSG_STR.Value = "lstIN_DEL " & ex.Message
            MSG_KBN.Value = "1"
        End Try

    End Function
    ''' <summary>
    ''' Acts only when lstOUT is empty. It marks the first entry of the form named by 様式 whose
    ''' column is nendo, tuki, tcd or hcd as used, even while the 保険者マスタ list is shown, and takes
    ''' that entry's table name. It then appends five key rows: NENDO, TUKI, TCD and HCD under that
    ''' table, and HNM under 保険者マスタ. With no match tbl_nm stays "", and the values start with a
    ''' comma, as in ",nendo". It returns True in every case.
    ''' </summary>
    Private Function SYOKAI_ADD(ByRef 項目名 As tagHYOU) As Boolean

        '[年度、年月、都道府県番号、保険者番号]項目、保険者マスタに出力項目 ">" ボタンを押下された際
        SYOKAI_ADD = True
        ' An empty lstOUT means this is the first item moved since the screen loaded or since
        ' 全解除処理, which also removes the key rows.
        If lstOUT.Items.Count = 0 Then
            Dim tbl_nm As String = ""
            Select Case 項目名.様式
                Case "A"
                    For i As Integer = 0 To 項目名.GETUA.Length - 1
                        ' Only the first key column found is flagged; the loop exits there.
                        If SYOKAI_ADD_SUB(項目名.GETUA(i).項目番号１.ToLower) = True Then
                            項目名.GETUA(i).使用 = 1
                            項目名.選択 = "1"
                            tbl_nm = 項目名.GETUA(i).テーブル名
                            Exit For
                        End If
                    Next
                Case "B1"
                    For i As Integer = 0 To 項目名.GETUB1.Length - 1
                        If SYOKAI_ADD_SUB(項目名.GETUB1(i).項目番号１.ToLower) = True Then
                            項目名.GETUB1(i).使用 = 1
                            項目名.選択 = "1"
                            tbl_nm = 項目名.GETUB1(i).テーブル名
                            Exit For
                        End If
                    Next
                Case "B2"
                    For i As Integer = 0 To 項目名.GETUB2.Length - 1
                        If SYOKAI_ADD_SUB(項目名.GETUB2(i).項目番号１.ToLower) = True Then
                            項目名.GETUB2(i).使用 = 1
                            項目名.選択 = "1"
                            tbl_nm = 項目名.GETUB2(i).テーブル名
                            Exit For
                        End If
                    Next

                Case "C1"
                    For i As Integer = 0 To 項目名.GETUC1.Length - 1
                        If SYOKAI_ADD_SUB(項目名.GETUC1(i).項目番号１.ToLower) = True Then
                            項目名.GETUC1(i).使用 = 1
                            項目名.選択 = "1"
                            tbl_nm = 項目名.GETUC1(i).テーブル名
                            Exit For
                        End If
                    Next
                Case "C2"
                    For i As Integer = 0 To 項目名.GETUC2.Length - 1
                        If SYOKAI_ADD_SUB(項目名.GETUC2(i).項目番号１.ToLower) = True Then
                            項目名.GETUC2(i).使用 = 1
                            項目名.選択 = "1"
                            tbl_nm = 項目名.GETUC2(i).テーブル名
                            Exit For
                        End If
                    Next
                Case "C3"
                    For i As Integer = 0 To 項目名.GETUC3.Length - 1
                        If SYOKAI_ADD_SUB(項目名.GETUC3(i).項目番号１.ToLower) = True Then
                            項目名.GETUC3(i).使用 = 1
                            項目名.選択 = "1"
                            tbl_nm = 項目名.GETUC3(i).テーブル名
                            Exit For
                        End If
                    Next
                Case "E"
                    For i As Integer = 0 To 項目名.GETUE.Length - 1
                        If SYOKAI_ADD_SUB(項目名.GETUE(i).項目番号１.ToLower) = True Then
                            項目名.GETUE(i).使用 = 1
                            項目名.選択 = "1"
                            tbl_nm = 項目名.GETUE(i).テーブル名
                            Exit For
                        End If
                    Next
                Case "F1"
                    For i As Integer = 0 To 項目名.GETUF1.Length - 1
                        If SYOKAI_ADD_SUB(項目名.GETUF1(i).項目番号１.ToLower) = True Then
                            項目名.GETUF1(i).使用 = 1
                            項目名.選択 = "1"
                            tbl_nm = 項目名.GETUF1(i).テーブル名
                            Exit For
                        End If
                    Next
                Case "F2"
                    For i As Integer = 0 To 項目名.GETUF2.Length - 1
                        If SYOKAI_ADD_SUB(項目名.GETUF2(i).項目番号１.ToLower) = True Then
                            項目名.GETUF2(i).使用 = 1
                            項目名.選択 = "1"
                            tbl_nm = 項目名.GETUF2(i).テーブル名
                            Exit For
                        End If
                    Next
            End Select
            ' 保存チェック counts these five rows, and lstOUT_DEL refuses to remove them. Their text is
            ' built like the other rows, with "NENDO" padded to 7 and made full-width.
            lstOUT.Items.Add(StrConv(LSet("NENDO", 7), VbStrConv.Wide, 0) & ":年度")
            lstOUT.Items(lstOUT.Items.Count - 1).Value = tbl_nm & ",nendo"

            lstOUT.Items.Add(StrConv(LSet("TUKI", 7), VbStrConv.Wide, 0) & ":年月")
            lstOUT.Items(lstOUT.Items.Count - 1).Value = tbl_nm & ",tuki"

            lstOUT.Items.Add(StrConv(LSet("TCD", 7), VbStrConv.Wide, 0) & ":都道府県番号")
            lstOUT.Items(lstOUT.Items.Count - 1).Value = tbl_nm & ",tcd"

            lstOUT.Items.Add(StrConv(LSet("HCD", 7), VbStrConv.Wide, 0) & ":保険者番号")
            lstOUT.Items(lstOUT.Items.Count - 1).Value = tbl_nm & ",hcd"

            lstOUT.Items.Add(StrConv(LSet("HNM", 7), VbStrConv.Wide, 0) & ":保険者名")
            ' hnm always points at 保険者マスタ, whatever the form, so 保存処理 adds 保険者マスタ to the table
            ' list of every definition that has key rows.
            lstOUT.Items(lstOUT.Items.Count - 1).Value = "保険者マスタ,hnm"

        End If
    End Function
    ''' <summary>
    ''' True only for the exact lowercase names nendo, tuki, tcd and hcd.
    ''' </summary>
    Private Function SYOKAI_ADD_SUB(ByVal ITM As String) As Boolean
        SYOKAI_ADD_SUB = False
        Select Case ITM
            Case "nendo", "tuki", "tcd", "hcd"
                SYOKAI_ADD_SUB = True
        End Select
    End Function
    ''' <summary>
    ''' Moves the first selected lstOUT item back. It resets the matching entry's 使用 to 0 and
    ''' removes the row. It then checks whether anything is still in use and clears everything when
    ''' only the five key rows remain. Finally it redraws lstIN so the item shows there again.
    ''' </summary>
    Private Function lstOUT_DEL() As Boolean
        Dim しーぶい() As String = Nothing

        lstOUT_DEL = False
        If lstOUT.SelectedIndex < 0 Then
            lstOUT_DEL = False
            Exit Function
        End If
        項目名 = CType(Session("項目名"), tagHYOU)
        Try
            Dim maxt As Integer = 0

            For i As Integer = 0 To lstOUT.Items.Count - 1

                If lstOUT.Items(i).Selected = True Then
                    しーぶい = Split(lstOUT.Items(i).Value, ",")
                    Select Case しーぶい(1)
                        ' Key rows cannot be removed one at a time: choosing one returns True with
                        ' no change, and only 全解除処理 removes them.
                        Case "nendo", "tuki", "tcd", "hcd", "hnm"
                            lstOUT_DEL = True
                            Exit Function

                        Case Else
                    End Select

                    ' Do … Exit Do runs once and only groups the search. Arrays are tried in the
                    ' fixed order A, B1, B2, C1, C2, C3, E, F1, F2, 保険者マスタ. The first entry with
                    ' the same lowercased column name gets 使用 = 0, and maxt = 1 skips the rest.
                    Do
                        If maxt = 0 Then
                            '出力項目
                            For j As Integer = 0 To 項目名.GETUA.Length - 1

                                If しーぶい(1).ToLower = 項目名.GETUA(j).項目番号１.ToLower Then
                                    項目名.GETUA(j).使用 = 0
                                    maxt = 1

                                    Exit For
                                End If
                            Next
                        End If
                        If maxt = 0 Then
                            ' B1 and B2 are searched only when the row's table name contains
                            ' "getub", and E only when it contains "getue"; the other arrays match
                            ' on column name alone.
                            If しーぶい(0).ToLower.IndexOf("getub") >= 0 Then
                                For j As Integer = 0 To 項目名.GETUB1.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUB1(j).項目番号１.ToLower Then
                                        項目名.GETUB1(j).使用 = 0
                                        maxt = 1

                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        If maxt = 0 Then
                            If しーぶい(0).ToLower.IndexOf("getub") >= 0 Then
                                For j As Integer = 0 To 項目名.GETUB2.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUB2(j).項目番号１.ToLower Then
                                        項目名.GETUB2(j).使用 = 0
                                        maxt = 1

                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        '出力項目C
                        If maxt = 0 Then
                            For j As Integer = 0 To 項目名.GETUC1.Length - 1
                                If しーぶい(1).ToLower = 項目名.GETUC1(j).項目番号１.ToLower Then
                                    項目名.GETUC1(j).使用 = 0
                                    maxt = 1

                                    Exit For
                                End If
                            Next
                        End If
                        If maxt = 0 Then
                            For j As Integer = 0 To 項目名.GETUC2.Length - 1
                                If しーぶい(1).ToLower = 項目名.GETUC2(j).項目番号１.ToLower Then
                                    項目名.GETUC2(j).使用 = 0
                                    maxt = 1

                                    Exit For
                                End If
                            Next
                        End If

                        If maxt = 0 Then
                            For j As Integer = 0 To 項目名.GETUC3.Length - 1
                                If しーぶい(1).ToLower = 項目名.GETUC3(j).項目番号１.ToLower Then
                                    項目名.GETUC3(j).使用 = 0
                                    maxt = 1

                                    Exit For
                                End If
                            Next
                        End If
                        '出力項目E
                        If maxt = 0 Then
                            If しーぶい(0).ToLower.IndexOf("getue") >= 0 Then
                                For j As Integer = 0 To 項目名.GETUE.Length - 1
                                    If しーぶい(1).ToLower = 項目名.GETUE(j).項目番号１.ToLower Then
                                        項目名.GETUE(j).使用 = 0
                                        maxt = 1

                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        '出力項目F
                        If maxt = 0 Then
                            For j As Integer = 0 To 項目名.GETUF1.Length - 1
                                If しーぶい(1).ToLower = 項目名.GETUF1(j).項目番号１.ToLower Then
                                    項目名.GETUF1(j).使用 = 0
                                    maxt = 1

                                    Exit For
                                End If
                            Next
                        End If
                        If maxt = 0 Then
                            For j As Integer = 0 To 項目名.GETUF2.Length - 1
                                If しーぶい(1).ToLower = 項目名.GETUF2(j).項目番号１.ToLower Then
                                    項目名.GETUF2(j).使用 = 0
                                    maxt = 1

                                    Exit For
                                End If
                            Next
                        End If
                        If maxt = 0 Then
                            For j As Integer = 0 To 項目名.保険者マスタ.Length - 1
                                ' 保険者マスタ is tried last, so a column name that also exists in a
                                ' form array resets that form entry instead.
                                If しーぶい(1).ToLower = 項目名.保険者マスタ(j).項目番号１.ToLower Then
                                    項目名.保険者マスタ(j).使用 = 0
                                    maxt = 1

                                    Exit For
                                End If
                            Next
                        End If
                        Exit Do
                    Loop
                    ' One row is removed per click; Exit For stops at the first selected row.
                    lstOUT.Items.RemoveAt(i)
                    Exit For
                End If
            Next

            '選択項目判定。出力項目が全てのアイテムを取り消したとき
            maxt = 0
            ' maxt is reused to record whether any entry in any array still has a non-zero 使用; it
            ' decides below whether 選択 is cleared.
            For i As Integer = 0 To 項目名.GETUA.Length - 1
                If 項目名.GETUA(i).使用 <> 0 Then
                    maxt = 1
                    Exit For
                End If
            Next
            If maxt = 0 Then
                For i As Integer = 0 To 項目名.GETUB1.Length - 1
                    If 項目名.GETUB1(i).使用 <> 0 Then
                        maxt = 1
                        Exit For
                    End If
                Next
            End If
            If maxt = 0 Then
                For i As Integer = 0 To 項目名.GETUB2.Length - 1
                    If 項目名.GETUB2(i).使用 <> 0 Then
                        maxt = 1
                        Exit For
                    End If
                Next
            End If
            If maxt = 0 Then
                For i As Integer = 0 To 項目名.GETUC1.Length - 1
                    If 項目名.GETUC1(i).使用 <> 0 Then
                        maxt = 1
                        Exit For
                    End If
                Next
            End If
            If maxt = 0 Then
                For i As Integer = 0 To 項目名.GETUC2.Length - 1
                    If 項目名.GETUC2(i).使用 <> 0 Then
                        maxt = 1
                        Exit For
                    End If
                Next
            End If
            If maxt = 0 Then
                For i As Integer = 0 To 項目名.GETUC3.Length - 1
                    If 項目名.GETUC3(i).使用 <> 0 Then
                        maxt = 1
                        Exit For
                    End If
                Next
            End If
            If maxt = 0 Then
                For i As Integer = 0 To 項目名.GETUE.Length - 1
                    If 項目名.GETUE(i).使用 <> 0 Then
                        maxt = 1
                        Exit For
                    End If
                Next
            End If
            If maxt = 0 Then
                For i As Integer = 0 To 項目名.GETUF1.Length - 1
                    If 項目名.GETUF1(i).使用 <> 0 Then
                        maxt = 1
                        Exit For
                    End If
                Next
            End If
            If maxt = 0 Then
                For i As Integer = 0 To 項目名.GETUF2.Length - 1
                    If 項目名.GETUF2(i).使用 <> 0 Then
                        maxt = 1
                        Exit For
                    End If
                Next
            End If
            If maxt = 0 Then
                For i As Integer = 0 To 項目名.保険者マスタ.Length - 1
                    If 項目名.保険者マスタ(i).使用 <> 0 Then
                        maxt = 1
                        Exit For
                    End If
                Next
            End If

            ' When only the key rows are left, this clears everything through 全解除処理 before the
            ' redraw below.
            lstOUT_DEL_SUB()
            If 項目名.様式SUB = "H" Then
                IN表示("保険者マスタ")
            Else
                Select Case 項目名.様式
                    Case "A"
                        IN表示("月報Ａ表")
                    Case "B1"
                        IN表示("月報Ｂ１表")
                    Case "B2"
                        IN表示("月報Ｂ２表")
                    Case "C1"
                        IN表示("月報Ｃ１表")
                    Case "C2"
                        IN表示("月報Ｃ２表")
                    Case "C3"
                        IN表示("月報Ｃ３表")
                    Case "E"
                        IN表示("月報Ｅ表")
                    Case "F1"
                        IN表示("月報Ｆ１表")
                    Case "F2"
                        IN表示("月報Ｆ２表")
                End Select
            End If
            ' Cleared after IN表示, which reloads the page field from the session, and stored right
            ' after so the value survives.
            If maxt = 0 Then 項目名.選択 = ""
            Session.Remove("項目名")
            Session.Add("項目名", 項目名)
            lstOUT_DEL = True

        Catch ex As Exception
            MSG_STR.Value = "lstOUT_DEL " & ex.Message
            MSG_KBN.Value = "1"
        End Try

    End Function
    ''' <summary>
    ''' Five is the number of key rows SYOKAI_ADD adds, so exactly five rows means every chosen item
    ''' has been removed, and 全解除処理 then empties lstOUT and resets all flags. Example: key rows plus
    ''' one item make 6, and removing that item leaves 5.
    ''' </summary>
    Private Function lstOUT_DEL_SUB() As Boolean
        lstOUT_DEL_SUB = False
        With lstOUT
            If lstOUT.Items.Count = 5 Then
                全解除処理()
            End If
        End With
    End Function

    ''' <summary>
    ''' Moves the selected lstOUT row up one place and keeps it selected; index 0 and no selection
    ''' (-1) do nothing. Example: selected index 3 moves to 2. Key rows can be moved too, and the
    ''' resulting order is the one 保存処理 saves.
    ''' </summary>
    Protected Sub BtnU_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnU.Click
        Dim I As Integer
        I = lstOUT.SelectedIndex
        If I > 0 Then
            Dim lst As ListItem = lstOUT.SelectedItem
            lstOUT.Items.RemoveAt(I)
            lstOUT.Items.Insert(I - 1, lst)
            lstOUT.SelectedIndex = I - 1
        End If

    End Sub
    ''' <summary>
    ''' Mirror of BtnU_Click: moves down only when a row exists below, so with 6 rows index 5 stays
    ''' where it is.
    ''' </summary>
    Protected Sub BtnD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnD.Click
        Dim I As Integer
        I = lstOUT.SelectedIndex


        If I >= 0 Then
            If lstOUT.Items.Count - 1 > I Then

                Dim lst As ListItem = lstOUT.SelectedItem
                lstOUT.Items.RemoveAt(I)
                lstOUT.Items.Insert(I + 1, lst)
                lstOUT.SelectedIndex = I + 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Discards the edit without saving. The session copy is removed so the next visit reloads it,
    ''' and control passes to CSV選択画面.aspx without the form data.
    ''' </summary>
    Private Sub キャンセル_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles キャンセル.Click
        '画面キャンセル
        lstIN.Items.Clear()
        lstOUT.Items.Clear()
        If Session("項目名") IsNot Nothing Then Session.Remove("項目名")

        Server.Transfer("CSV選択画面.aspx", False)

    End Sub
    ''' <summary>
    ''' Same cleanup as キャンセル, reached from Button3_Click after a save commits. Server.Transfer ends
    ''' the current response, so nothing after this call in Button3_Click runs.
    ''' </summary>
    Private Function 終了() As Boolean
        終了 = True
        lstIN.Items.Clear()
        lstOUT.Items.Clear()
        If Session("項目名") IsNot Nothing Then Session.Remove("項目名")

        Server.Transfer("CSV選択画面.aspx", False)
    End Function

    ''' <summary>
    ''' Checks everything before asking for confirmation: the title must not be blank and 保存チェック
    ''' must pass. Then 処理内容 is set for the log (登録 when MODE is 1, 更新 otherwise), and the dialog
    ''' opens with 確認番号 2.
    ''' </summary>
    Private Sub 保存_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 保存.Click

        ' Because of Trim, a title made only of spaces also counts as blank.
        If 設定名.Text.Trim = "" Then
            MSG_STR.Value = "表題を入力してください。"
            MSG_KBN.Value = "1"
            Exit Sub
        End If
        '明示　選択
        For i As Integer = 0 To lstIN.Items.Count - 1
            If lstIN.Items(i).Selected = True Then
                lstIN.Items(i).Selected = False
            End If
        Next
        For i As Integer = 0 To lstOUT.Items.Count - 1
            If lstOUT.Items(i).Selected = True Then
                lstOUT.Items(i).Selected = False
            End If
        Next
        ' 保存チェック writes its own message, so this only stops.
        If 保存チェック() = False Then Exit Sub
        If MODE.Value = "1" Then
            '処理内容
            処理内容.Value = "登録"
        Else
            '処理内容
            処理内容.Value = "更新"
        End If

        '確認ダイアログ
        確認MES1.Text = "　　　　　　保存してもよろしいですか？"
        確認MES2.Text = ""
        確認番号.Value = "2"
        確認YesNo.Show()

    End Sub
    ''' <summary>
    ''' Once confirmed, 確認処理 sets MODE to "1" so that 保存処理 allocates a new SEQ under the same KIND
    ''' instead of overwriting TEIGINO. MODE is a hidden field and stays "1" on later postbacks.
    ''' </summary>
    Private Sub 別名保存_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 別名保存.Click
        '明示　選択
        For i As Integer = 0 To lstIN.Items.Count - 1
            If lstIN.Items(i).Selected = True Then
                lstIN.Items(i).Selected = False
            End If
        Next
        For i As Integer = 0 To lstOUT.Items.Count - 1
            If lstOUT.Items(i).Selected = True Then
                lstOUT.Items(i).Selected = False
            End If
        Next
        If 保存チェック() = False Then Exit Sub
        処理内容.Value = "別名保存"

        '確認ダイアログ
        確認MES1.Text = "　　　　　　保存してもよろしいですか？"
        確認MES2.Text = ""
        確認番号.Value = "3"
        確認YesNo.Show()

    End Sub

    ''' <summary>
    ''' Requires each key column (nendo, tuki, tcd, hcd) to appear in lstOUT exactly once, counted
    ''' by the part after the comma. A missing one gives the 出力対象項目 message, and a repeated one
    ''' gives the 複数選択 message. Example: counts 1,1,1,2 fail the second test, and 1,1,1,1 pass.
    ''' </summary>
    Private Function 保存チェック() As Boolean
        Dim 年度_出力対象_Count As Integer = 0
        Dim 年月_出力対象_Count As Integer = 0
        Dim 都道府県_出力対象_Count As Integer = 0
        Dim 保険者_出力対象_Count As Integer = 0
        Dim しーぶい() As String = Nothing

        保存チェック = False

        For i As Integer = 0 To lstOUT.Items.Count - 1
            しーぶい = Split(lstOUT.Items(i).Value, ",")

            'まず、必須項目(年度、年月、都道府県番号、保険者番号)の個数数える
            Select Case しーぶい(1)
                ' The Case labels are lowercase and compared exactly, which matches the values
                ' SYOKAI_ADD writes.
                Case "nendo"
                    年度_出力対象_Count = 年度_出力対象_Count + 1

                Case "tuki"
                    年月_出力対象_Count = 年月_出力対象_Count + 1

                Case "tcd"
                    都道府県_出力対象_Count = 都道府県_出力対象_Count + 1

                Case "hcd"
                    保険者_出力対象_Count = 保険者_出力対象_Count + 1
                Case Else
                    Continue For
            End Select
        Next
        ' Missing is tested before repeated, so counts 0,2,1,1 report the missing item.
        If 年度_出力対象_Count = 0 Or _
           年月_出力対象_Count = 0 Or _
           都道府県_出力対象_Count = 0 Or _
           保険者_出力対象_Count = 0 Then
            MSG_STR.Value = "出力対象項目を選択して下さい。"
            MSG_KBN.Value = "1"
            保存チェック = False
        ElseIf 年度_出力対象_Count > 1 Or _
           年月_出力対象_Count > 1 Or _
           都道府県_出力対象_Count > 1 Or _
           保険者_出力対象_Count > 1 Then
            MSG_STR.Value = "年度、年月、都道府県番号、保険者番号は複数選択できません。"
            MSG_KBN.Value = "1"
            保存チェック = False
        Else
            保存チェック = True
        End If

    End Function
    ''' <summary>
    ''' Writes the definition in lstOUT to csv_tblnm and csv_tblitem in one transaction. MODE 1
    ''' takes a new SEQ for KIND; MODE 2 reuses TEIGINO and deletes the old rows first. On success
    ''' it sets 処理 to 終了処理 and returns True. On error it rolls back and reports through MSG_STR.
    ''' </summary>
    Private Function 保存処理() As Boolean
        Dim DB As New OdbcDbIf
        Dim flg As Boolean = False
        Dim tran As Boolean = False
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim 採番 As Integer = 1
        Dim sql As String = ""

        保存処理 = False

        ' Connect runs before the Try, so a connection error is not caught here and goes up to
        ' Button3_Click.
        DB.Connect("kokuho", "kokuho", "kokuho", -1)
        flg = True
        Try

            項目名 = CType(Session("項目名"), tagHYOU)

            '必須チェック 選択様式
            If 項目名.様式 = "" Then
                ' 様式 stays empty until a form list has been shown, as after 修正表示 matched no row;
                ' Exit Function still runs Finally and disconnects.
                MSG_STR.Value = "様式選択異常"
                MSG_KBN.Value = "1"
                Exit Function
            End If

            ' Only MODE 1 needs a new SEQ; 確認処理 also sets MODE 1 for 別名保存, so a copy lands under a
            ' new SEQ, while MODE 2 uses TEIGINO below.
            If MODE.Value = "1" Then
                '登録
                'まず採番
                sql = ""
                ' New SEQ = highest SEQ for this KIND plus 1; with SEQ 1, 2 and 5 present, 採番
                ' becomes 6.
                sql += "SELECT MAX(SEQ) AS SEQ"
                sql += "  FROM csv_tblnm"
                sql += " WHERE KIND ='" & KIND.Value.Replace("'", "''") & "'"
                ODR = DB.ExecuteSql2(sql, -1)
                If ODR.HasRows = True Then
                    ODR.Read()
                    ' MAX over no rows returns one NULL row, which IsDBNull catches, so 採番 keeps
                    ' its start value 1.
                    If IsDBNull(ODR.Item("SEQ")) = False Then
                        採番 = ODR.Item("SEQ") + 1
                    End If
                End If
                ODR = Nothing
            End If

            'Head
            'Session　項目名>項目名
            Dim フィールド配列() As String
            Dim しーぶい() As String = Nothing
            Dim hn As Integer = 0       '保険者マスタありやなし

            Dim hdr As New HEAD

            hdr.init()
            ' Indexes 0 to 29 map to table01 to table30; index 30 is never written and stays
            ' Nothing.
            ReDim フィールド配列(30)
            しーぶい = Nothing

            For i As Integer = 0 To lstOUT.Items.Count - 1
                しーぶい = Split(lstOUT.Items(i).Value, ",")
                ' Collects distinct table names in first-seen lstOUT order. A name already present
                ' stops the scan, and a 31st distinct name finds no free slot and is not recorded.
                If しーぶい(0) = "保険者マスタ" Then
                    hn = 1
                Else
                    For j As Integer = 0 To 29
                        If フィールド配列(j) = "" Then
                            フィールド配列(j) = しーぶい(0)
                            Exit For
                        End If
                        If フィールド配列(j) = しーぶい(0) Then
                            Exit For
                        End If
                    Next
                End If
            Next
            ' 保険者マスタ always comes after the other tables, wherever it sits in lstOUT. Example:
            ' rows from getua0, 保険者マスタ and getub0 give getua0, getub0, 保険者マスタ.
            If hn = 1 Then
                For j As Integer = 0 To 29
                    If フィールド配列(j) = "" Then
                        フィールド配列(j) = "保険者マスタ"
                        Exit For
                    End If
                Next
            End If


            ' Everything from here to the commit is one transaction, so a failed insert also
            ' undoes the deletes.
            DB.BeginTransaction()
            tran = True

            '削除
            If MODE.Value = "2" Then
                採番 = TEIGINO.Value

                ' Edit mode replaces the saved rows: the old header and items under KIND and
                ' TEIGINO are deleted, and the new ones are inserted under the same SEQ.
                sql = "DELETE FROM csv_tblnm WHERE KIND='" & KIND.Value.Replace("'", "''") & "' AND SEQ=" & 採番
                DB.ExecuteSql5(sql, -1)

                sql = "DELETE FROM csv_tblitem WHERE KIND='" & KIND.Value.Replace("'", "''") & "' AND SEQ=" & 採番
                DB.ExecuteSql5(sql, -1)
            End If

            'Insert
            Dim strNm As String = 設定名.Text.Replace(",", "，").Replace("'", "’")
            ' The title had commas and single quotes turned into full-width characters before
            ' SQL文字列 escapes it, and Button3_Click logs it with the same replacements.
            sql = ""
            sql += "INSERT INTO csv_tblnm"
            sql += " (kind,seq,title"
            sql += " ,table01,table02,table03,table04,table05,table06,table07,table08,table09,table10"
            sql += " ,table11,table12,table13,table14,table15,table16,table17,table18,table19,table20"
            sql += " ,table21,table22,table23,table24,table25,table26,table27,table28,table29,table30)"
            sql += " VALUES ("
            sql += "'" & KIND.Value.Replace("'", "''") & "'"
            sql += "," & 採番
            sql += ",'" & SQL文字列(strNm) & "'"
            ' Unused slots are Nothing, and SQL文字列 turns them into '', so all 30 table columns
            ' always receive a value.
            sql += ",'" & SQL文字列(フィールド配列(0)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(1)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(2)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(3)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(4)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(5)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(6)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(7)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(8)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(9)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(10)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(11)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(12)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(13)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(14)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(15)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(16)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(17)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(18)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(19)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(20)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(21)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(22)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(23)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(24)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(25)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(26)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(27)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(28)) & "'"
            sql += ",'" & SQL文字列(フィールド配列(29)) & "'"
            sql += ")"
            DB.ExecuteSql5(sql, -1)

            ' One csv_tblitem row for each lstOUT row, key rows included, in display order.
            For i As Integer = 0 To lstOUT.Items.Count - 1
                しーぶい = Split(lstOUT.Items(i).Value, ",")

                '頭側
                '登録
                sql = ""
                sql += "INSERT INTO csv_tblitem"
                sql += " (kind,seq,itm_no,tbl_nm,itm_nm,itm_dsp,use,sel,srt,dseq,isrt)"
                sql += " VALUES ("
                'カラム
                sql += "'" & KIND.Value.Replace("'", "''") & "'"
                sql += "," & 採番
                'VALUES
                sql += "," & (i + 1)            '項目順
                ' tbl_nm is the part before the comma; itm_nm and itm_dsp both get the column
                ' name.
                sql += ",'" & SQL文字列(しーぶい(0)) & "'"
                sql += ",'" & SQL文字列(しーぶい(1)) & "'"
                sql += ",'" & SQL文字列(しーぶい(1)) & "'"
                ' use and sel are both 1, so 修正表示's filter reads every saved row back.
                sql += "," & 1
                sql += "," & 1
                ' srt, dseq and isrt all take the 1-based lstOUT position, like itm_no, so the
                ' third row gets 3 in all four. 修正表示 sorts by dseq, so reopening shows the saved
                ' order.
                sql += "," & (i + 1)
                sql += "," & (i + 1)
                sql += "," & (i + 1)
                sql += ")"

                DB.ExecuteSql5(sql, -1)
            Next
            ' tran is cleared only after the commit, so an exception at any earlier point rolls
            ' back.
            DB.CommitTransaction()
            ' 処理 is set to 終了処理 next, which lets Button3_Click leave the screen after logging.
            tran = False
            保存処理 = True
            処理.Value = "終了処理"

        Catch ex As Exception
            MSG_STR.Value = "保存処理 " & ex.Message
            MSG_KBN.Value = "1"
            ' tran is True only between BeginTransaction and the commit, so errors before the
            ' transaction, such as in the SEQ query, skip the rollback.
            If tran = True Then
                DB.RollbackTransaction()
                tran = False
            End If
        Finally
            If flg = True Then
                ' ODR is set to Nothing after the SEQ query, so this Dispose runs only when an
                ' error came while that reader was open.
                If ODR IsNot Nothing Then ODR.Dispose()
                DB.Disconnect()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling quotes, so a'b becomes a''b;
    ''' Nothing gives "", which writes empty table slots as ''.
    ''' </summary>
    Private Function SQL文字列(ByVal 値 As String) As String
        If 値 Is Nothing Then Return ""
        Return 値.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns True on every call.
    ''' </summary>
    Private Function 表項目設定() As Boolean
        表項目設定 = True

    End Function
    ''' <summary>
    ''' Brings the 項目名 rows of one 定義番号 in line with the columns of GETUA0. A row whose 項目番号１,
    ''' lowercased, is a GETUA0 column gets テーブル名 'getua0' and a lowercased 項目番号１. Otherwise, if the
    ''' name is a 保険者マスタ column, only 項目番号１ is lowercased. Any other row stays as it is. Column
    ''' lists come from HYOU_GET.
    ''' </summary>
    Private Function A表設定_SUB(ByVal NO As Integer)
        Dim ODBC As OdbcDbIf = New OdbcDbIf
        Dim flg As Boolean = False
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim hyou() As String = Nothing
        Dim hyou2() As String = Nothing
        Dim mn() As String = Nothing
        Dim mn2() As String = Nothing
        Dim sql As String = ""
        Try

            ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
            flg = True
            ' An exception from either HYOU_GET call skips all updates and goes to the Catch.
            HYOU_GET(ODBC, "GETUA0", hyou, hyou2)
            HYOU_GET(ODBC, "保険者マスタ", mn, mn2)

            ' NO is joined in as a number; each UPDATE below targets one row by 定義番号 and that
            ' row's 明細番号.
            sql = "SELECT *  FROM 項目名 WHERE 定義番号=" & NO & " ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)
            If ODR.HasRows = True Then
                Do While ODR.Read()

                    Dim flg2 As Integer = 0
                    ' hyou holds GETUA0's column names; the first equal name sets flg2 and ends
                    ' the search.
                    For i As Integer = 0 To hyou.Length - 1
                        If ODR.Item("項目番号１").ToString.ToLower = hyou(i).ToLower Then
                            flg2 = 1
                            Exit For
                        End If
                    Next
                    If flg2 = 1 Then
                        sql = "UPDATE 項目名 SET テーブル名='getua0',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                        ODBC.ExecuteSql5(sql, -1)
                    Else
                        '共通項目をチェック

                        For i As Integer = 0 To mn.Length - 1
                            ' mn holds 保険者マスタ's columns; a match there keeps テーブル名 as stored and
                            ' only lowercases the column name.
                            If ODR.Item("項目番号１").ToString.ToLower = mn(i).ToLower Then
                                flg2 = 1
                                Exit For
                            End If
                        Next
                        If flg2 = 1 Then
                            sql = "UPDATE 項目名 SET 項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                            ODBC.ExecuteSql5(sql, -1)
                        End If
                    End If
                Loop
            End If
            ' Close is reached only when no error occurred.
            ODR.Close()
            ODR = Nothing

        Catch ex As Exception
            ' Errors go to MsgBox instead of MSG_STR; Finally still disconnects.
            MsgBox(ex.Message)
        Finally
            If flg = True Then
                ODBC.Disconnect()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Same as A表設定_SUB, but two form tables are tried in order, GETUB0 then GETUB02, before the
    ''' 保険者マスタ fallback. The first table that has the column decides テーブル名: 'getub0' or 'getub02'.
    ''' </summary>
    Private Function B表設定_SUB(ByVal NO As Integer)
        Dim ODBC As OdbcDbIf = New OdbcDbIf
        Dim flg As Boolean = False
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim hyou() As String = Nothing
        Dim hyou2() As String = Nothing
        Dim hyou12() As String = Nothing
        Dim hyou22() As String = Nothing

        Dim mn() As String = Nothing
        Dim mn2() As String = Nothing
        Dim sql As String = ""
        Try

            ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
            flg = True
            HYOU_GET(ODBC, "GETUB0", hyou, hyou2)
            HYOU_GET(ODBC, "GETUB02", hyou12, hyou22)
            HYOU_GET(ODBC, "保険者マスタ", mn, mn2)

            sql = "SELECT *  FROM 項目名 WHERE 定義番号=" & NO & " ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)
            If ODR.HasRows = True Then
                Do While ODR.Read()

                    Dim flg2 As Integer = 0
                    For i As Integer = 0 To hyou.Length - 1
                        If ODR.Item("項目番号１").ToString.ToLower = hyou(i).ToLower Then
                            flg2 = 1
                            Exit For
                        End If
                    Next
                    ' A column present in both GETUB0 and GETUB02 is assigned to getub0, because
                    ' GETUB0 is checked first.
                    If flg2 = 1 Then
                        sql = "UPDATE 項目名 SET テーブル名='getub0',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                        ODBC.ExecuteSql5(sql, -1)
                    Else
                        For i As Integer = 0 To hyou12.Length - 1
                            If ODR.Item("項目番号１").ToString.ToLower = hyou12(i).ToLower Then
                                flg2 = 1
                                Exit For
                            End If
                        Next
                        If flg2 = 1 Then
                            sql = "UPDATE 項目名 SET テーブル名='getub02',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                            ODBC.ExecuteSql5(sql, -1)
                        Else
                            '共通項目をチェック

                            For i As Integer = 0 To mn.Length - 1
                                If ODR.Item("項目番号１").ToString.ToLower = mn(i).ToLower Then
                                    flg2 = 1
                                    Exit For
                                End If
                            Next
                            If flg2 = 1 Then
                                sql = "UPDATE 項目名 SET 項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                                ODBC.ExecuteSql5(sql, -1)
                            End If
                        End If
                    End If
                Loop
            End If
            ODR.Close()
            ODR = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If flg = True Then
                ODBC.Disconnect()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Same approach with five form tables tried in order, GETUC0, GETUC02, GETUC03, GETUC04 and
    ''' GETUC05, then 保険者マスタ; each level runs only when the one before found nothing. hyou, hyou12,
    ''' hyou32, hyou52 and hyou72 hold column names, and the other arrays hold type names that are
    ''' not compared.
    ''' </summary>
    Private Function C表設定_SUB(ByVal NO As Integer)
        Dim ODBC As OdbcDbIf = New OdbcDbIf
        Dim flg As Boolean = False
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim hyou() As String = Nothing
        Dim hyou2() As String = Nothing
        Dim hyou12() As String = Nothing
        Dim hyou22() As String = Nothing
        Dim hyou32() As String = Nothing
        Dim hyou42() As String = Nothing
        Dim hyou52() As String = Nothing
        Dim hyou62() As String = Nothing
        Dim hyou72() As String = Nothing
        Dim hyou82() As String = Nothing

        Dim mn() As String = Nothing
        Dim mn2() As String = Nothing
        Dim sql As String = ""
        Try
            ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
            flg = True
            ' HYOU_GET lowercases these names before the schema lookup.
            HYOU_GET(ODBC, "GETUC0", hyou, hyou2)
            HYOU_GET(ODBC, "GETUC02", hyou12, hyou22)
            HYOU_GET(ODBC, "GETUC03", hyou32, hyou42)
            HYOU_GET(ODBC, "GETUC04", hyou52, hyou62)
            HYOU_GET(ODBC, "GETUC05", hyou72, hyou82)
            HYOU_GET(ODBC, "保険者マスタ", mn, mn2)

            sql = "SELECT *  FROM 項目名 WHERE 定義番号=" & NO & " ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)
            If ODR.HasRows = True Then
                Do While ODR.Read()


                    Dim flg2 As Integer = 0
                    For i As Integer = 0 To hyou.Length - 1
                        If ODR.Item("項目番号１").ToString.ToLower = hyou(i).ToLower Then
                            flg2 = 1
                            Exit For
                        End If
                    Next
                    If flg2 = 1 Then
                        sql = "UPDATE 項目名 SET テーブル名='getuc0',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                        ODBC.ExecuteSql5(sql, -1)
                    Else
                        For i As Integer = 0 To hyou12.Length - 1
                            If ODR.Item("項目番号１").ToString.ToLower = hyou12(i).ToLower Then
                                flg2 = 1
                                Exit For
                            End If
                        Next
                        If flg2 = 1 Then
                            sql = "UPDATE 項目名 SET テーブル名='getuc02',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                            ODBC.ExecuteSql5(sql, -1)
                        Else

                            For i As Integer = 0 To hyou32.Length - 1
                                If ODR.Item("項目番号１").ToString.ToLower = hyou32(i).ToLower Then
                                    flg2 = 1
                                    Exit For
                                End If
                            Next
                            If flg2 = 1 Then
                                sql = "UPDATE 項目名 SET テーブル名='getuc03',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                                ODBC.ExecuteSql5(sql, -1)
                            Else
                                For i As Integer = 0 To hyou52.Length - 1
                                    If ODR.Item("項目番号１").ToString.ToLower = hyou52(i).ToLower Then
                                        flg2 = 1
                                        Exit For
                                    End If
                                Next
                                If flg2 = 1 Then
                                    sql = "UPDATE 項目名 SET テーブル名='getuc04',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                                    ODBC.ExecuteSql5(sql, -1)
                                Else

                                    For i As Integer = 0 To hyou72.Length - 1
                                        If ODR.Item("項目番号１").ToString.ToLower = hyou72(i).ToLower Then
                                            flg2 = 1
                                            Exit For
                                        End If
                                    Next
                                    If flg2 = 1 Then
                                        sql = "UPDATE 項目名 SET テーブル名='getuc05',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                                        ODBC.ExecuteSql5(sql, -1)
                                    Else
                                        '共通項目をチェック

                                        For i As Integer = 0 To mn.Length - 1
                                            If ODR.Item("項目番号１").ToString.ToLower = mn(i).ToLower Then
                                                flg2 = 1
                                                Exit For
                                            End If
                                        Next
                                        If flg2 = 1 Then
                                            sql = "UPDATE 項目名 SET 項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                                            ODBC.ExecuteSql5(sql, -1)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Loop
            End If
            ODR.Close()
            ODR = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If flg = True Then
                ODBC.Disconnect()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Same as A表設定_SUB, with the GETUE0 table and 'getue0' as the stored table name.
    ''' </summary>
    Private Function E表設定_SUB(ByVal NO As Integer)
        Dim ODBC As OdbcDbIf = New OdbcDbIf
        Dim flg As Boolean = False
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim hyou() As String = Nothing
        Dim hyou2() As String = Nothing
        Dim mn() As String = Nothing
        Dim mn2() As String = Nothing
        Dim sql As String = ""
        Try
            ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
            flg = True
            HYOU_GET(ODBC, "GETUE0", hyou, hyou2)
            HYOU_GET(ODBC, "保険者マスタ", mn, mn2)

            sql = "SELECT *  FROM 項目名 WHERE 定義番号=" & NO & " ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)
            If ODR.HasRows = True Then
                Do While ODR.Read()

                    Dim flg2 As Integer = 0
                    For i As Integer = 0 To hyou.Length - 1
                        If ODR.Item("項目番号１").ToString.ToLower = hyou(i).ToLower Then
                            flg2 = 1
                            Exit For
                        End If
                    Next
                    If flg2 = 1 Then
                        sql = "UPDATE 項目名 SET テーブル名='getue0',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                        ODBC.ExecuteSql5(sql, -1)
                    Else
                        '共通項目をチェック

                        For i As Integer = 0 To mn.Length - 1
                            If ODR.Item("項目番号１").ToString.ToLower = mn(i).ToLower Then
                                flg2 = 1
                                Exit For
                            End If
                        Next
                        If flg2 = 1 Then
                            sql = "UPDATE 項目名 SET 項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                            ODBC.ExecuteSql5(sql, -1)
                        End If
                    End If
                Loop
            End If
            ODR.Close()
            ODR = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If flg = True Then
                ODBC.Disconnect()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Same as C表設定_SUB, with GETUF0 and GETUF02 to GETUF05, stored as 'getuf0' to 'getuf05'.
    ''' </summary>
    Private Function F表設定_SUB(ByVal NO As Integer)
        Dim ODBC As OdbcDbIf = New OdbcDbIf
        Dim flg As Boolean = False
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim hyou() As String = Nothing
        Dim hyou2() As String = Nothing
        Dim hyou12() As String = Nothing
        Dim hyou22() As String = Nothing
        Dim hyou32() As String = Nothing
        Dim hyou42() As String = Nothing
        Dim hyou52() As String = Nothing
        Dim hyou62() As String = Nothing
        Dim hyou72() As String = Nothing
        Dim hyou82() As String = Nothing
        Dim mn() As String = Nothing
        Dim mn2() As String = Nothing
        Dim sql As String = ""
        Try
            ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
            flg = True
            HYOU_GET(ODBC, "GETUF0", hyou, hyou2)
            HYOU_GET(ODBC, "GETUF02", hyou12, hyou22)
            HYOU_GET(ODBC, "GETUF03", hyou32, hyou42)
            HYOU_GET(ODBC, "GETUF04", hyou52, hyou62)
            HYOU_GET(ODBC, "GETUF05", hyou72, hyou82)
            HYOU_GET(ODBC, "保険者マスタ", mn, mn2)

            sql = "SELECT *  FROM 項目名 WHERE 定義番号=" & NO & " ORDER BY 明細番号"
            ODR = ODBC.ExecuteSql2(sql, -1)
            If ODR.HasRows = True Then
                Do While ODR.Read()


                    Dim flg2 As Integer = 0
                    For i As Integer = 0 To hyou.Length - 1
                        If ODR.Item("項目番号１").ToString.ToLower = hyou(i).ToLower Then
                            flg2 = 1
                            Exit For
                        End If
                    Next
                    If flg2 = 1 Then
                        sql = "UPDATE 項目名 SET テーブル名='getuf0',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                        ODBC.ExecuteSql5(sql, -1)
                    Else
                        For i As Integer = 0 To hyou12.Length - 1
                            If ODR.Item("項目番号１").ToString.ToLower = hyou12(i).ToLower Then
                                flg2 = 1
                                Exit For
                            End If
                        Next
                        If flg2 = 1 Then
                            sql = "UPDATE 項目名 SET テーブル名='getuf02',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                            ODBC.ExecuteSql5(sql, -1)
                        Else

                            For i As Integer = 0 To hyou32.Length - 1
                                If ODR.Item("項目番号１").ToString.ToLower = hyou32(i).ToLower Then
                                    flg2 = 1
                                    Exit For
                                End If
                            Next
                            If flg2 = 1 Then
                                sql = "UPDATE 項目名 SET テーブル名='getuf03',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                                ODBC.ExecuteSql5(sql, -1)
                            Else
                                For i As Integer = 0 To hyou52.Length - 1
                                    If ODR.Item("項目番号１").ToString.ToLower = hyou52(i).ToLower Then
                                        flg2 = 1
                                        Exit For
                                    End If
                                Next
                                If flg2 = 1 Then
                                    sql = "UPDATE 項目名 SET テーブル名='getuf04',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                                    ODBC.ExecuteSql5(sql, -1)
                                Else
                                    For i As Integer = 0 To hyou72.Length - 1
                                        If ODR.Item("項目番号１").ToString.ToLower = hyou72(i).ToLower Then
                                            flg2 = 1
                                            Exit For
                                        End If
                                    Next
                                    If flg2 = 1 Then
                                        sql = "UPDATE 項目名 SET テーブル名='getuf05',項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                                        ODBC.ExecuteSql5(sql, -1)
                                    Else

                                        '共通項目をチェック
                                        For i As Integer = 0 To mn.Length - 1
                                            If ODR.Item("項目番号１").ToString.ToLower = mn(i).ToLower Then
                                                flg2 = 1
                                                Exit For
                                            End If
                                        Next
                                        If flg2 = 1 Then
                                            sql = "UPDATE 項目名 SET 項目番号１='" & ODR.Item("項目番号１").ToString.ToLower & "' WHERE 定義番号=" & NO & " AND 明細番号=" & ODR.Item("明細番号")
                                            ODBC.ExecuteSql5(sql, -1)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                Loop
            End If
            ODR.Close()
            ODR = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If flg = True Then
                ODBC.Disconnect()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Copies the whole 項目名月報 table, ordered by 表名 and then 項目番号, into the caller's DataTable over
    ''' an already open connection. It first adds three columns, so the table passed in must not
    ''' already have them, since DataTable rejects a second column with the same name. The function
    ''' returns True when at least one row was copied and False for an empty table.
    ''' </summary>
    Public Function 項目名月報_取得(ByRef DB As OdbcDbIf, ByRef 項目名月報 As DataTable) As Boolean
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim cnt As Integer = 0

        項目名月報_取得 = False
        Try
            項目名月報.Columns.Add("表名", GetType(String))
            項目名月報.Columns.Add("項目番号", GetType(String))
            項目名月報.Columns.Add("項目名", GetType(String))

            sql = ""
            sql += "SELECT * FROM 項目名月報"
            sql += " ORDER BY 表名,項目番号"
            ODR = DB.ExecuteSql2(sql, -1)
            If ODR.HasRows = True Then
                Do While ODR.Read()
                    Dim dr As DataRow = 項目名月報.NewRow
                    dr("表名") = ODR.Item("表名")
                    dr("項目番号") = ODR.Item("項目番号")
                    dr("項目名") = ODR.Item("項目名")
                    項目名月報.Rows.Add(dr)
                    ' cnt only decides the return value.
                    cnt = cnt + 1
                Loop
            End If
            項目名月報.AcceptChanges()

            ' Disposed and set to Nothing here so Finally does not dispose it again; on error,
            ' Finally disposes it instead.
            ODR.Dispose()
            ODR = Nothing

            If cnt = 0 Then
                項目名月報_取得 = False
            Else
                項目名月報_取得 = True
            End If

        Catch ex As Exception
            MSG_STR.Value = "項目名月報_取得 " & ex.Message
            MSG_KBN.Value = "1"
            ' The error is rethrown with a prefix, so the caller sees it even though MSG_STR is
            ' set as well.
            Throw New Exception("項目名月報_取得 " & ex.Message, ex)
        Finally
            If ODR IsNot Nothing Then ODR.Dispose()
        End Try
    End Function
End Class
