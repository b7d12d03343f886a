' Backs an ASP.NET page that shows one row of the JISY1011 table (100 J-coded amounts plus UPDCHK)
' for the year, prefecture and insurer numbers carried in the session parameter, checks it through
' ClsCheck and writes it back. Page_Load runs on every request before any click handler and copies
' the session Param_Struct into page fields that the query builder, the check and the update code
' all read. On first display it locks the 100 input boxes, fills the names and heading, and calls
' Data_Set, which runs the query from Sql_Select_Set and hands the first row to Gamen_Set.
' Data_Check rebuilds the HJERR work rows, puts ERR beside each of 72 fields whose check code has
' an '×' row, and opens an error print page. Data_Set and Data_Update each come in two forms: one
' opens and closes its own connection and reports errors in a message box, the other uses the
' caller's connection, logs the error and rethrows.
Option Strict Off
Option Explicit On

Imports System.Web.UI

Partial Public Class J090112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' チェック押下時データチェック
    ''' </summary>
    ''' <returns></returns>
    Private Function Data_Check() As Boolean
        ' Stays False unless every step through opening the print window finishes; an exception
        ' anywhere in the Try leaves it False after the message box.
        Dim ret As Boolean = False

        ' Open is called outside the Try: if it or the key copies below throw, the exception goes
        ' straight to the caller and the Finally Close is not reached.
        Dim dbClass As New ClsCheck
        dbClass.Open()

        ' The check object gets the same year, month, prefecture, insurer and division values that
        ' Page_Load took from the session, so its calls work on the same keys as the screen query.
        dbClass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        dbClass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        dbClass.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        dbClass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        dbClass.gdiv = gdiv
        Try
            '画面上のエラー表示クリア
            J0111MK.Text = ""
            J0121MK.Text = ""
            J0141MK.Text = ""
            J0151MK.Text = ""
            J0211MK.Text = ""
            J0221MK.Text = ""
            J0241MK.Text = ""
            J0251MK.Text = ""
            J0311MK.Text = ""
            J0321MK.Text = ""
            J0341MK.Text = ""
            J0351MK.Text = ""
            J0411MK.Text = ""
            J0421MK.Text = ""
            J0441MK.Text = ""
            J0451MK.Text = ""
            J0511MK.Text = ""
            J0521MK.Text = ""
            ' The markers repeat 18 row positions (J011x, J012x, J014x, J015x, and so on through
            ' J051x, J052x) for columns 1 to 4; rows such as J013x and J023x and the groups J053x
            ' to J055x have no marker.
            J0112MK.Text = ""
            J0122MK.Text = ""
            J0142MK.Text = ""
            J0152MK.Text = ""
            J0212MK.Text = ""
            J0222MK.Text = ""
            J0242MK.Text = ""
            J0252MK.Text = ""
            J0312MK.Text = ""
            J0322MK.Text = ""
            J0342MK.Text = ""
            J0352MK.Text = ""
            J0412MK.Text = ""
            J0422MK.Text = ""
            J0442MK.Text = ""
            J0452MK.Text = ""
            J0512MK.Text = ""
            J0522MK.Text = ""
            J0113MK.Text = ""
            J0123MK.Text = ""
            J0143MK.Text = ""
            J0153MK.Text = ""
            J0213MK.Text = ""
            J0223MK.Text = ""
            J0243MK.Text = ""
            J0253MK.Text = ""
            J0313MK.Text = ""
            J0323MK.Text = ""
            J0343MK.Text = ""
            J0353MK.Text = ""
            J0413MK.Text = ""
            J0423MK.Text = ""
            J0443MK.Text = ""
            J0453MK.Text = ""
            J0513MK.Text = ""
            J0523MK.Text = ""
            J0114MK.Text = ""
            J0124MK.Text = ""
            J0144MK.Text = ""
            J0154MK.Text = ""
            J0214MK.Text = ""
            J0224MK.Text = ""
            J0244MK.Text = ""
            J0254MK.Text = ""
            J0314MK.Text = ""
            J0324MK.Text = ""
            J0344MK.Text = ""
            J0354MK.Text = ""
            J0414MK.Text = ""
            J0424MK.Text = ""
            J0444MK.Text = ""
            J0454MK.Text = ""
            J0514MK.Text = ""
            J0524MK.Text = ""
            'ワーク削除
            dbClass.HJERR削()
            dbClass.HJERRW削()
            dbClass.J090112CHK(0)
            'ワーク作成
            dbClass.HJERR作(80)


            ' Each Exist call is given a check code, table HJERR, column ERRCD and the filter 正誤 =
            ' '×'; when it returns True the paired field gets ERR. Code n pairs with position p (1
            ' to 18) in column c as n = 18 × (c − 1) + p, e.g. J0243MK is column 3, position 7, so
            ' 18 × 2 + 7 = 43 and EJ91C43 drives it.
            If dbClass.Exist(1, "EJ91C01", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0111MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C02", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0121MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C03", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0141MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C04", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0151MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C05", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0211MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C06", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0221MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C07", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0241MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C08", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0251MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C09", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0311MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C10", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0321MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C11", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0341MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C12", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0351MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C13", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0411MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C14", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0421MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C15", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0441MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C16", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0451MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C17", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0511MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C18", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0521MK.Text = "ERR"
            End If
            ' Codes 19 to 36 walk the same 18 positions for column 2.
            If dbClass.Exist(1, "EJ91C19", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0112MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C20", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0122MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C21", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0142MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C22", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0152MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C23", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0212MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C24", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0222MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C25", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0242MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C26", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0252MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C27", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0312MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C28", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0322MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C29", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0342MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C30", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0352MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C31", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0412MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C32", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0422MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C33", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0442MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C34", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0452MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C35", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0512MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C36", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0522MK.Text = "ERR"
            End If
            ' Codes 37 to 54 cover column 3.
            If dbClass.Exist(1, "EJ91C37", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0113MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C38", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0123MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C39", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0143MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C40", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0153MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C41", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0213MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C42", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0223MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C43", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0243MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C44", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0253MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C45", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0313MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C46", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0323MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C47", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0343MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C48", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0353MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C49", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0413MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C50", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0423MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C51", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0443MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C52", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0453MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C53", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0513MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C54", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0523MK.Text = "ERR"
            End If
            ' Codes 55 to 72 cover column 4, ending with J0524MK at EJ91C72.
            If dbClass.Exist(1, "EJ91C55", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0114MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C56", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0124MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C57", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0144MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C58", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0154MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C59", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0214MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C60", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0224MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C61", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0244MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C62", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0254MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C63", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0314MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C64", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0324MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C65", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0344MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C66", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0354MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C67", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0414MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C68", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0424MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C69", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0444MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C70", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0454MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C71", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0514MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C72", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0524MK.Text = "ERR"
            End If
            'エラー印刷
            pm.gikbn1 = 2
            ' gikbn1 is set to 2 and the parameter is written back to Session("Param") before the
            ' window call, so later reads of the session, including Page_Load on the next request
            ' of this page, see gikbn1 = 2.
            Session("Param") = pm
            ' Window_Open is called whether or not any field got ERR; the query string P=ERR1 is
            ' the only argument passed to the print page here.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' True means the check ran to the end, not that the data passed; failing items show
            ' only through the ERR labels.
            ret = True
        Catch ex As Exception
            ' The exception is reported through JMsgBox with the method name and not rethrown, so
            ' the caller only sees False.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on both success and failure once the Try has been entered.
            dbClass.Close()

        End Try

        Return ret
    End Function
    ''' <summary>
    ''' SQL作成 Select文
    ''' </summary>
    ''' <returns></returns>
    Private Function Sql_Select_Set() As String
        ' Builds a single SELECT for the screen row; every column is aliased as tb1_ plus its
        ' name, so readers of the result address J0243, for example, as tb1_J0243.
        Dim Sql_Select As String = ""

        Sql_Select = "select "
        Sql_Select &= " tb1.NENDO as tb1_NENDO"
        Sql_Select &= ",tb1.TCD as tb1_TCD"
        Sql_Select &= ",tb1.HCD as tb1_HCD"
        ' The 100 amount columns run J0111 to J0554: groups 01 to 05, each with rows 1 to 5 and
        ' columns 1 to 4 (5 × 5 × 4 = 100), listed row by row.
        Sql_Select &= ",tb1.J0111 as tb1_J0111"
        Sql_Select &= ",tb1.J0112 as tb1_J0112"
        Sql_Select &= ",tb1.J0113 as tb1_J0113"
        Sql_Select &= ",tb1.J0114 as tb1_J0114"
        Sql_Select &= ",tb1.J0121 as tb1_J0121"
        Sql_Select &= ",tb1.J0122 as tb1_J0122"
        Sql_Select &= ",tb1.J0123 as tb1_J0123"
        Sql_Select &= ",tb1.J0124 as tb1_J0124"
        Sql_Select &= ",tb1.J0131 as tb1_J0131"
        Sql_Select &= ",tb1.J0132 as tb1_J0132"
        Sql_Select &= ",tb1.J0133 as tb1_J0133"
        Sql_Select &= ",tb1.J0134 as tb1_J0134"
        Sql_Select &= ",tb1.J0141 as tb1_J0141"
        Sql_Select &= ",tb1.J0142 as tb1_J0142"
        Sql_Select &= ",tb1.J0143 as tb1_J0143"
        Sql_Select &= ",tb1.J0144 as tb1_J0144"
        Sql_Select &= ",tb1.J0151 as tb1_J0151"
        Sql_Select &= ",tb1.J0152 as tb1_J0152"
        Sql_Select &= ",tb1.J0153 as tb1_J0153"
        Sql_Select &= ",tb1.J0154 as tb1_J0154"
        Sql_Select &= ",tb1.J0211 as tb1_J0211"
        Sql_Select &= ",tb1.J0212 as tb1_J0212"
        Sql_Select &= ",tb1.J0213 as tb1_J0213"
        Sql_Select &= ",tb1.J0214 as tb1_J0214"
        Sql_Select &= ",tb1.J0221 as tb1_J0221"
        Sql_Select &= ",tb1.J0222 as tb1_J0222"
        Sql_Select &= ",tb1.J0223 as tb1_J0223"
        Sql_Select &= ",tb1.J0224 as tb1_J0224"
        Sql_Select &= ",tb1.J0231 as tb1_J0231"
        Sql_Select &= ",tb1.J0232 as tb1_J0232"
        Sql_Select &= ",tb1.J0233 as tb1_J0233"
        Sql_Select &= ",tb1.J0234 as tb1_J0234"
        Sql_Select &= ",tb1.J0241 as tb1_J0241"
        Sql_Select &= ",tb1.J0242 as tb1_J0242"
        Sql_Select &= ",tb1.J0243 as tb1_J0243"
        Sql_Select &= ",tb1.J0244 as tb1_J0244"
        Sql_Select &= ",tb1.J0251 as tb1_J0251"
        Sql_Select &= ",tb1.J0252 as tb1_J0252"
        Sql_Select &= ",tb1.J0253 as tb1_J0253"
        Sql_Select &= ",tb1.J0254 as tb1_J0254"
        Sql_Select &= ",tb1.J0311 as tb1_J0311"
        Sql_Select &= ",tb1.J0312 as tb1_J0312"
        Sql_Select &= ",tb1.J0313 as tb1_J0313"
        Sql_Select &= ",tb1.J0314 as tb1_J0314"
        Sql_Select &= ",tb1.J0321 as tb1_J0321"
        Sql_Select &= ",tb1.J0322 as tb1_J0322"
        Sql_Select &= ",tb1.J0323 as tb1_J0323"
        Sql_Select &= ",tb1.J0324 as tb1_J0324"
        Sql_Select &= ",tb1.J0331 as tb1_J0331"
        Sql_Select &= ",tb1.J0332 as tb1_J0332"
        Sql_Select &= ",tb1.J0333 as tb1_J0333"
        Sql_Select &= ",tb1.J0334 as tb1_J0334"
        Sql_Select &= ",tb1.J0341 as tb1_J0341"
        Sql_Select &= ",tb1.J0342 as tb1_J0342"
        Sql_Select &= ",tb1.J0343 as tb1_J0343"
        Sql_Select &= ",tb1.J0344 as tb1_J0344"
        Sql_Select &= ",tb1.J0351 as tb1_J0351"
        Sql_Select &= ",tb1.J0352 as tb1_J0352"
        Sql_Select &= ",tb1.J0353 as tb1_J0353"
        Sql_Select &= ",tb1.J0354 as tb1_J0354"
        Sql_Select &= ",tb1.J0411 as tb1_J0411"
        Sql_Select &= ",tb1.J0412 as tb1_J0412"
        Sql_Select &= ",tb1.J0413 as tb1_J0413"
        Sql_Select &= ",tb1.J0414 as tb1_J0414"
        Sql_Select &= ",tb1.J0421 as tb1_J0421"
        Sql_Select &= ",tb1.J0422 as tb1_J0422"
        Sql_Select &= ",tb1.J0423 as tb1_J0423"
        Sql_Select &= ",tb1.J0424 as tb1_J0424"
        Sql_Select &= ",tb1.J0431 as tb1_J0431"
        Sql_Select &= ",tb1.J0432 as tb1_J0432"
        Sql_Select &= ",tb1.J0433 as tb1_J0433"
        Sql_Select &= ",tb1.J0434 as tb1_J0434"
        Sql_Select &= ",tb1.J0441 as tb1_J0441"
        Sql_Select &= ",tb1.J0442 as tb1_J0442"
        Sql_Select &= ",tb1.J0443 as tb1_J0443"
        Sql_Select &= ",tb1.J0444 as tb1_J0444"
        Sql_Select &= ",tb1.J0451 as tb1_J0451"
        Sql_Select &= ",tb1.J0452 as tb1_J0452"
        Sql_Select &= ",tb1.J0453 as tb1_J0453"
        Sql_Select &= ",tb1.J0454 as tb1_J0454"
        Sql_Select &= ",tb1.J0511 as tb1_J0511"
        Sql_Select &= ",tb1.J0512 as tb1_J0512"
        Sql_Select &= ",tb1.J0513 as tb1_J0513"
        Sql_Select &= ",tb1.J0514 as tb1_J0514"
        Sql_Select &= ",tb1.J0521 as tb1_J0521"
        Sql_Select &= ",tb1.J0522 as tb1_J0522"
        Sql_Select &= ",tb1.J0523 as tb1_J0523"
        Sql_Select &= ",tb1.J0524 as tb1_J0524"
        Sql_Select &= ",tb1.J0531 as tb1_J0531"
        Sql_Select &= ",tb1.J0532 as tb1_J0532"
        Sql_Select &= ",tb1.J0533 as tb1_J0533"
        Sql_Select &= ",tb1.J0534 as tb1_J0534"
        Sql_Select &= ",tb1.J0541 as tb1_J0541"
        Sql_Select &= ",tb1.J0542 as tb1_J0542"
        Sql_Select &= ",tb1.J0543 as tb1_J0543"
        Sql_Select &= ",tb1.J0544 as tb1_J0544"
        Sql_Select &= ",tb1.J0551 as tb1_J0551"
        Sql_Select &= ",tb1.J0552 as tb1_J0552"
        Sql_Select &= ",tb1.J0553 as tb1_J0553"
        Sql_Select &= ",tb1.J0554 as tb1_J0554"
        ' UPDCHK is the only column read besides the keys and the amounts.
        Sql_Select &= ",tb1.UPDCHK as tb1_UPDCHK"

        Sql_Select &= " from JISY1011 as tb1"
        ' The year goes in as quoted text, the prefecture and insurer numbers unquoted; besides
        ' matching the screen's insurer, HCD must lie between 300 and 887 and DIV is fixed at 02
        ' rather than taken from gdiv, so an insurer number of 250 matches no row.
        Sql_Select &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                    & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
                    & " and  tb1.HCD between 300 and 887 " _
                    & " and  tb1.DIV = 02"
        Sql_Select &= ";"

        Return Sql_Select
    End Function

    ''' <summary>
    ''' 画面表示処理（遷移元のパラメータを取得し、初回は入力制御・見出し・データ表示）
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '遷移元画面のパラメータを変数に返して、取得出来なかった場合ログイン画面に遷移
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the response, so pm is not read when
            ' the session parameter is missing.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")    'タイムアウト
        Else
            ' The whole parameter set is read from the session again on every request, postbacks
            ' included.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '持ち回るパラメータを変数に設定
        guserid = pm.guserid
        ' These page fields feed Sql_Select_Set, Data_Check and gchkkey, and are set during Load,
        ' which runs before any button handler on a postback.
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
        ' Fixed-width key: 4-digit year from gﾈﾝﾄﾞ, 6-digit year and month from gﾈﾝｹﾞﾂ, then the
        ' prefecture padded to 2, insurer to 3 and division to 2 digits; prefecture 5, insurer 42
        ' and division 2 give the tail 0504202, making 17 characters in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェック用に追加
        If Session("UpdChk") IsNot Nothing Then
            ' gupdchk is replaced only when the session holds an array; both Data_Update overloads
            ' write its elements 0 and 1, so whatever array is in place there needs at least two
            ' elements.
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Runs only on the first request, not on postbacks. Inside, lock value 1 hides the
        ' register and check buttons and clears the back-button confirmation, so nothing can be
        ' saved or checked from that view.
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
            J0111.ReadOnly = True
            ' All 100 amount boxes start read-only, in the same order as the SELECT columns; no
            ' shown code makes them editable again.
            J0112.ReadOnly = True
            J0113.ReadOnly = True
            J0114.ReadOnly = True
            J0121.ReadOnly = True
            J0122.ReadOnly = True
            J0123.ReadOnly = True
            J0124.ReadOnly = True
            J0131.ReadOnly = True
            J0132.ReadOnly = True
            J0133.ReadOnly = True
            J0134.ReadOnly = True
            J0141.ReadOnly = True
            J0142.ReadOnly = True
            J0143.ReadOnly = True
            J0144.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0153.ReadOnly = True
            J0154.ReadOnly = True
            J0211.ReadOnly = True
            J0212.ReadOnly = True
            J0213.ReadOnly = True
            J0214.ReadOnly = True
            J0221.ReadOnly = True
            J0222.ReadOnly = True
            J0223.ReadOnly = True
            J0224.ReadOnly = True
            J0231.ReadOnly = True
            J0232.ReadOnly = True
            J0233.ReadOnly = True
            J0234.ReadOnly = True
            J0241.ReadOnly = True
            J0242.ReadOnly = True
            J0243.ReadOnly = True
            J0244.ReadOnly = True
            J0251.ReadOnly = True
            J0252.ReadOnly = True
            J0253.ReadOnly = True
            J0254.ReadOnly = True
            J0311.ReadOnly = True
            J0312.ReadOnly = True
            J0313.ReadOnly = True
            J0314.ReadOnly = True
            J0321.ReadOnly = True
            J0322.ReadOnly = True
            J0323.ReadOnly = True
            J0324.ReadOnly = True
            J0331.ReadOnly = True
            J0332.ReadOnly = True
            J0333.ReadOnly = True
            J0334.ReadOnly = True
            J0341.ReadOnly = True
            J0342.ReadOnly = True
            J0343.ReadOnly = True
            J0344.ReadOnly = True
            J0351.ReadOnly = True
            J0352.ReadOnly = True
            J0353.ReadOnly = True
            J0354.ReadOnly = True
            J0411.ReadOnly = True
            J0412.ReadOnly = True
            J0413.ReadOnly = True
            J0414.ReadOnly = True
            J0421.ReadOnly = True
            J0422.ReadOnly = True
            J0423.ReadOnly = True
            J0424.ReadOnly = True
            J0431.ReadOnly = True
            J0432.ReadOnly = True
            J0433.ReadOnly = True
            J0434.ReadOnly = True
            J0441.ReadOnly = True
            J0442.ReadOnly = True
            J0443.ReadOnly = True
            J0444.ReadOnly = True
            J0451.ReadOnly = True
            J0452.ReadOnly = True
            J0453.ReadOnly = True
            J0454.ReadOnly = True
            J0511.ReadOnly = True
            J0512.ReadOnly = True
            J0513.ReadOnly = True
            J0514.ReadOnly = True
            J0521.ReadOnly = True
            J0522.ReadOnly = True
            J0523.ReadOnly = True
            J0524.ReadOnly = True
            J0531.ReadOnly = True
            J0532.ReadOnly = True
            J0533.ReadOnly = True
            J0534.ReadOnly = True
            J0541.ReadOnly = True
            J0542.ReadOnly = True
            J0543.ReadOnly = True
            J0544.ReadOnly = True
            J0551.ReadOnly = True
            J0552.ReadOnly = True
            J0553.ReadOnly = True
            J0554.ReadOnly = True

            'テキストボックスに入力した際に入力されている値をすべて選択
            J0111.Attributes.Add("onfocus", "this.select();")
            ' The onfocus script selects the box's whole text when it gains focus, so typing
            ' replaces the value instead of adding to it.
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0114.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0124.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0134.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0144.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0153.Attributes.Add("onfocus", "this.select();")
            J0154.Attributes.Add("onfocus", "this.select();")
            J0211.Attributes.Add("onfocus", "this.select();")
            J0212.Attributes.Add("onfocus", "this.select();")
            J0213.Attributes.Add("onfocus", "this.select();")
            J0214.Attributes.Add("onfocus", "this.select();")
            J0221.Attributes.Add("onfocus", "this.select();")
            J0222.Attributes.Add("onfocus", "this.select();")
            J0223.Attributes.Add("onfocus", "this.select();")
            J0224.Attributes.Add("onfocus", "this.select();")
            J0231.Attributes.Add("onfocus", "this.select();")
            J0232.Attributes.Add("onfocus", "this.select();")
            J0233.Attributes.Add("onfocus", "this.select();")
            J0234.Attributes.Add("onfocus", "this.select();")
            J0241.Attributes.Add("onfocus", "this.select();")
            J0242.Attributes.Add("onfocus", "this.select();")
            J0243.Attributes.Add("onfocus", "this.select();")
            J0244.Attributes.Add("onfocus", "this.select();")
            J0251.Attributes.Add("onfocus", "this.select();")
            J0252.Attributes.Add("onfocus", "this.select();")
            J0253.Attributes.Add("onfocus", "this.select();")
            J0254.Attributes.Add("onfocus", "this.select();")
            J0311.Attributes.Add("onfocus", "this.select();")
            J0312.Attributes.Add("onfocus", "this.select();")
            J0313.Attributes.Add("onfocus", "this.select();")
            J0314.Attributes.Add("onfocus", "this.select();")
            J0321.Attributes.Add("onfocus", "this.select();")
            J0322.Attributes.Add("onfocus", "this.select();")
            J0323.Attributes.Add("onfocus", "this.select();")
            J0324.Attributes.Add("onfocus", "this.select();")
            J0331.Attributes.Add("onfocus", "this.select();")
            J0332.Attributes.Add("onfocus", "this.select();")
            J0333.Attributes.Add("onfocus", "this.select();")
            J0334.Attributes.Add("onfocus", "this.select();")
            J0341.Attributes.Add("onfocus", "this.select();")
            J0342.Attributes.Add("onfocus", "this.select();")
            J0343.Attributes.Add("onfocus", "this.select();")
            J0344.Attributes.Add("onfocus", "this.select();")
            J0351.Attributes.Add("onfocus", "this.select();")
            J0352.Attributes.Add("onfocus", "this.select();")
            J0353.Attributes.Add("onfocus", "this.select();")
            J0354.Attributes.Add("onfocus", "this.select();")
            J0411.Attributes.Add("onfocus", "this.select();")
            J0412.Attributes.Add("onfocus", "this.select();")
            J0413.Attributes.Add("onfocus", "this.select();")
            J0414.Attributes.Add("onfocus", "this.select();")
            J0421.Attributes.Add("onfocus", "this.select();")
            J0422.Attributes.Add("onfocus", "this.select();")
            J0423.Attributes.Add("onfocus", "this.select();")
            J0424.Attributes.Add("onfocus", "this.select();")
            J0431.Attributes.Add("onfocus", "this.select();")
            J0432.Attributes.Add("onfocus", "this.select();")
            J0433.Attributes.Add("onfocus", "this.select();")
            J0434.Attributes.Add("onfocus", "this.select();")
            J0441.Attributes.Add("onfocus", "this.select();")
            J0442.Attributes.Add("onfocus", "this.select();")
            J0443.Attributes.Add("onfocus", "this.select();")
            J0444.Attributes.Add("onfocus", "this.select();")
            J0451.Attributes.Add("onfocus", "this.select();")
            J0452.Attributes.Add("onfocus", "this.select();")
            J0453.Attributes.Add("onfocus", "this.select();")
            J0454.Attributes.Add("onfocus", "this.select();")
            J0511.Attributes.Add("onfocus", "this.select();")
            J0512.Attributes.Add("onfocus", "this.select();")
            J0513.Attributes.Add("onfocus", "this.select();")
            J0514.Attributes.Add("onfocus", "this.select();")
            J0521.Attributes.Add("onfocus", "this.select();")
            J0522.Attributes.Add("onfocus", "this.select();")
            J0523.Attributes.Add("onfocus", "this.select();")
            J0524.Attributes.Add("onfocus", "this.select();")
            J0531.Attributes.Add("onfocus", "this.select();")
            J0532.Attributes.Add("onfocus", "this.select();")
            J0533.Attributes.Add("onfocus", "this.select();")
            J0534.Attributes.Add("onfocus", "this.select();")
            J0541.Attributes.Add("onfocus", "this.select();")
            J0542.Attributes.Add("onfocus", "this.select();")
            J0543.Attributes.Add("onfocus", "this.select();")
            J0544.Attributes.Add("onfocus", "this.select();")
            J0551.Attributes.Add("onfocus", "this.select();")
            J0552.Attributes.Add("onfocus", "this.select();")
            J0553.Attributes.Add("onfocus", "this.select();")
            J0554.Attributes.Add("onfocus", "this.select();")

            '都道府県コード＆名称をセット
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")             '都道府県番号
            ' TCD and HCD are shown zero-padded (prefecture 5 becomes 05, insurer 42 becomes 042),
            ' and those padded texts are what the name lookups below use.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")             '保険者番号
            ' The filter is built from the padded text, e.g. TCD = 05, with the number written
            ' unquoted.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' The insurer name is looked up by insurer and prefecture together, e.g. HCD = 042 and
            ' TCD = 05.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' The year label is filled but hidden; the visible year appears in 見出し, which is built
            ' with GetWarekiR instead of GetWareki.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額算出表（従来分）"

            'データ表示
            Call Data_Set()

            'タブキーで遷移して来た時に入力可能な最後のデータ項目にカーソルを置く
            For Each con1 As Object In Me.Page.Controls
                ' Searches only two levels, the page's direct children and their children, for a
                ' TextBox that is visible and not read-only; deeper controls are not visited.
                For Each con2 As Object In con1.Controls
                    ' The type name must match exactly, so classes derived from TextBox are
                    ' skipped; ReadOnly and Focus on an Object are late-bound calls that Option
                    ' Strict Off permits.
                    If con2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If con2.Visible = True And con2.ReadOnly = False Then
                            ' Exit For leaves only the inner loop, so each top-level container can
                            ' call Focus once, and since the last Focus call on a page wins, focus
                            ' lands in the last container with a match. With every amount box
                            ' read-only, only other text boxes can qualify.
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

        ' Starts as Nothing so the Finally can tell whether ExecuteSql2 ever returned a reader.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim cn As New OdbcDbIf
        ' The function name serves as the return value; it stays False unless the Try reaches its
        ' end.
        Data_Set = False

        sql = Sql_Select_Set()

        Try
            ' This overload owns the connection: the Disconnect in Finally runs on every path,
            ' even when Connect itself has thrown.
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            dr = cn.ExecuteSql2(sql, -1)
            ' Only the first row is used and any further rows are ignored; with no row Gamen_Set
            ' is skipped and the function still returns True, so True does not mean data was
            ' found.
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If

            Data_Set = True

        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the connection is closed.
            If Not dr Is Nothing Then dr.Dispose()
            cn.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' データセット（呼び出し元の接続を使う。エラーはログに書いて呼び出し元へ投げる）
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' For callers that already hold an open connection: it neither connects nor disconnects,
        ' and on error it logs and rethrows so the caller decides what to do with its connection.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Data_Set = False

        '関数名を取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If
            ' Without a Finally, the reader is disposed here on success and in the Catch on
            ' failure.
            dr.Dispose()

            Data_Set = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            'エラー内容をログファイルに出力
            Dim UserIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim BrowserVer As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line combines client address, browser name and version, user id, page name,
            ' method name, and the exception's source and message through
            ' cm.ErrorLogMessageFormat.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIPAddress, BrowserVer, guserid, "J090112画", methodName, ex.Source, ex.Message))
            ' Throw with no argument rethrows the same exception and keeps its original stack
            ' trace.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' データ更新（自分で接続・トランザクション。0件なら他のユーザが更新済み）
    ''' </summary>
    Private Function Data_Update() As Boolean

        ' Uses its own connection and transaction: success commits and disconnects, and a failure
        ' after connecting rolls back and disconnects before the message box, leaving the result
        ' False.
        Dim sql As String = ""
        Dim cn As New OdbcDbIf
        ' Becomes True only once Connect has returned, so a failure in Connect skips the rollback
        ' and disconnect in the Catch.
        Dim tran As Boolean = False
        Data_Update = False

        '更新チェック用に追加
        Dim dt As DateTime = DateTime.Now
        ' The stamp is taken from the current time, before the Try, as yyyy/MM/dd HH:mm:ss (19
        ' characters) plus three millisecond digits, 22 characters in all.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' Cutting to 20 characters keeps only the first millisecond digit: seconds 07 with 457 ms
        ' end in :074. gupdchk(0) holds this new stamp even if the update below fails.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データベースに接続
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            tran = True
            cn.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' A result of 0 from ExecuteSql5 is treated as the row having been taken by another
            ' user and turned into an exception, which sends control to the rollback.
            If cn.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' gupdchk(1) and Session("UpdChk") change only after the commit and disconnect have
            ' returned.
            cn.CommitTransaction()
            cn.Disconnect()

            ' Copying the new stamp into element 1 makes both elements equal after a save, and the
            ' array stored in the session is what Page_Load reads back on the next request.
            gupdchk(1) = gupdchk(0) 'DB登録時のケース　更新後のtime＝登録時のtime
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            ' Rollback and disconnect happen only when a connection was made; then the message box
            ' reports the error and the function returns False.
            If tran Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            Call JMsgBox("Data_Update", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' データ更新（呼び出し元の接続・トランザクションを使う。コミット・ロールバックは呼び出し元）
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        ' Runs the update on the caller's connection and transaction only; commit, rollback and
        ' disconnect belong to the caller, which also has to catch the rethrown exception.
        Dim sql As String = ""
        Data_Update = False

        '関数名を取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新チェック用に追加
        Dim dt As DateTime = DateTime.Now
        ' Same 20-character stamp as in the self-connecting overload, also written before the Try.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            sql = Sql_Update_Set_01()
            ' A zero result raises the same message as the other overload, which the Catch below
            ' logs and rethrows.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Element 1 and Session("UpdChk") are set as soon as the statement succeeds;
            ' committing is left to the caller.
            gupdchk(1) = gupdchk(0) 'DB登録時のケース　更新後のtime＝登録時のtime
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            'エラー内容をログファイルに出力
            Dim UserIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim BrowserVer As String = Request.Browser.Browser & Request.Browser.Version
            ' Logs in the same format as the Data_Set overload before rethrowing with the original
            ' stack trace.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIPAddress, BrowserVer, guserid, "J090112画", methodName, ex.Source, ex.Message))
            Throw
        End Try

    End Function

End Class
