' Runs the single-month item checks for the prefecture, insurer, year-month and fiscal year the
' page currently shows, marks each failing item on screen, and then opens an error print window.
' It also builds the SELECT text for one row of items from JISY1011. Data_Check copies the page's
' key values into a ClsCheck instance and clears 60 marker labels. It then runs the checker's
' delete and check routines and probes HJERR once for each error code EJ91B01 to EJ91B60, writing
' "ERR" into the label tied to that code. Sql_Select_Set only returns query text built from the
' same key fields and runs nothing itself.
Imports System.Data.SqlClient

Partial Public Class J090121画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Returns True only when every step has completed, including opening the print window. If any
    ''' step inside the Try throws, it shows the message and returns False, and labels already set
    ''' to ERR keep that text.
    ''' </summary>
    Private Function Data_Check() As Boolean
        '=====================================================================
        'プロシージャ     :Data_Check
        '
        'プロシージャ説明 :コントロール項目のチェック 
        '                  項目間チェック（必須入力チェック,E-Check,時系列チェック,単純集計チェック）
        'å¼•æ•°           :なし
        '
        'æˆ»ã‚Šå€¤         :boolean
        '
        '=====================================================================
        Dim ret As Boolean = False
        ' Open is called before the Try, so an exception from Open goes straight to the caller. In
        ' that case JMsgBox is not shown and the Finally block's Close does not run.
        Dim cCheck As ClsCheck = New ClsCheck()

        ' オープン処理 
        Call cCheck.Open()

        '現在表示している道府県番号と保健所番号を設定する 
        cCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

        '現在表示している年月と区分を設定する 
        cCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ' The five key values are copied once, before any checker call. The later calls receive no
        ' key values as arguments, so these fields are the only key data this method passes to the
        ' checker.
        cCheck.gdiv = gdiv

        ' Every path out of this Try, whether the normal Return or the exception branch, passes
        ' through Finally, so Close runs after Open succeeded.
        Try

            'ＨＪＥＲＲ（単月チェック）の内容を画面上に表示する       
            J0211MK.Text = ""
            ' Every marker label, from J0211MK through J0526MK, is blanked before the probes, and
            ' the probes below only ever set "ERR" and never clear it. Without this blanking, a
            ' label set on an earlier postback could keep showing ERR even though this run found
            ' no such code.
            J0221MK.Text = ""
            J0241MK.Text = ""
            J0251MK.Text = ""
            J0311MK.Text = ""
            J0321MK.Text = ""
            J0341MK.Text = ""
            J0351MK.Text = ""
            J0511MK.Text = ""
            J0521MK.Text = ""
            J0212MK.Text = ""
            J0222MK.Text = ""
            J0242MK.Text = ""
            J0252MK.Text = ""
            J0312MK.Text = ""
            J0322MK.Text = ""
            J0342MK.Text = ""
            J0352MK.Text = ""
            J0512MK.Text = ""
            J0522MK.Text = ""
            J0213MK.Text = ""
            J0223MK.Text = ""
            J0243MK.Text = ""
            J0253MK.Text = ""
            J0313MK.Text = ""
            J0323MK.Text = ""
            J0343MK.Text = ""
            J0353MK.Text = ""
            J0513MK.Text = ""
            J0523MK.Text = ""
            J0214MK.Text = ""
            J0224MK.Text = ""
            J0244MK.Text = ""
            J0254MK.Text = ""
            J0314MK.Text = ""
            J0324MK.Text = ""
            J0344MK.Text = ""
            J0354MK.Text = ""
            J0514MK.Text = ""
            J0524MK.Text = ""
            J0215MK.Text = ""
            J0225MK.Text = ""
            J0245MK.Text = ""
            J0255MK.Text = ""
            J0315MK.Text = ""
            J0325MK.Text = ""
            J0345MK.Text = ""
            J0355MK.Text = ""
            J0515MK.Text = ""
            J0525MK.Text = ""
            J0216MK.Text = ""
            J0226MK.Text = ""
            J0246MK.Text = ""
            J0256MK.Text = ""
            J0316MK.Text = ""
            J0326MK.Text = ""
            J0346MK.Text = ""
            J0356MK.Text = ""
            J0516MK.Text = ""
            J0526MK.Text = ""
            ' HJERR、HJERRW削除
            Call cCheck.HJERR削()
            ' The two deletes run before J090121CHK(0) and HJERR作(60), and every Exist probe below
            ' runs after all four calls. The markers therefore reflect HJERR as these calls leave
            ' it. The argument 60 equals the number of codes, EJ91B01 to EJ91B60, probed below.
            Call cCheck.HJERRW削()

            ' 単月エラーファイル(HJERR)に今回出力するメッセージが存在しない
            ' かどうかをチェックする 
            Call cCheck.J090121CHK(0)

            ' 複数月エラーファイル(HJERRW)に今回出力するメッセージが存在しない
            ' かどうかをチェックする 
            Call cCheck.HJERR作(60)

            '単月保険者数(0,0未満)
            If cCheck.Exist(1, "EJ91B01", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Codes map to labels in blocks of ten. For code number n, the label's last digit
                ' is (n-1)\10 + 1, and (n-1) Mod 10 picks one of ten prefixes in this order: J021,
                ' J022, J024, J025, J031, J032, J034, J035, J051, J052. For example, EJ91B23 gives
                ' 22\10+1 = 3 and 22 Mod 10 = 2, which selects J024 and so J0243MK.
                J0211MK.Text = "ERR"
            End If
            ' Each probe passes the constant 1, the code, the table HJERR, the column ERRCD and
            ' the extra condition 正誤 = '×'. Only a True result changes the label; a False result
            ' leaves it blank from the clearing above.
            If cCheck.Exist(1, "EJ91B02", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0221MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B03", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0241MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B04", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0251MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B05", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0311MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B06", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0321MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B07", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0341MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B08", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0351MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B09", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0511MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B10", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0521MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B11", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' From EJ91B11 onward, the label's last digit becomes 2, and the ten prefixes
                ' repeat in the same order as in the first block.
                J0212MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B12", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0222MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B13", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0242MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B14", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0252MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B15", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0312MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B16", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0322MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B17", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0342MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B18", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0352MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B19", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0512MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B20", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0522MK.Text = "ERR"
            End If
            ' Items whose middle digit is 3 (J023x, J033x) and the J053x to J055x items have no
            ' marker label here. No code in this method flags them, even though Sql_Select_Set
            ' reads those columns.
            If cCheck.Exist(1, "EJ91B21", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0213MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B22", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0223MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B23", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0243MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B24", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0253MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B25", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0313MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B26", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0323MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B27", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0343MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B28", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0353MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B29", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0513MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B30", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0523MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B31", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' EJ91B31 starts the fourth block: 30\10+1 = 4 and 30 Mod 10 = 0, which selects
                ' J021 and so J0214MK.
                J0214MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B32", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0224MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B33", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0244MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B34", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0254MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B35", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0314MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B36", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0324MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B37", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0344MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B38", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0354MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B39", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0514MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B40", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0524MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B41", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0215MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B42", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0225MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B43", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0245MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B44", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0255MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B45", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0315MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B46", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0325MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B47", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0345MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B48", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0355MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B49", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0515MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B50", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0525MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B51", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' The sixth and last block starts here, with last digit 6 for codes EJ91B51 to
                ' EJ91B60.
                J0216MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B52", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0226MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B53", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0246MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B54", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0256MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B55", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0316MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B56", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0326MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B57", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0346MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B58", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0356MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B59", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0516MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ91B60", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' The last code, EJ91B60, gives 59\10+1 = 6 and 59 Mod 10 = 9, which selects J052
                ' and so J0526MK. This closes the full set of 60 labels.
                J0526MK.Text = "ERR"
            End If


            ' エラー一覧印刷画面へ遷移 
            pm.gikbn1 = 2
            ' gikbn1 is set to 2 before pm is stored under "Param", so the session already holds
            ' that value when the print window is opened on the next line.
            Session("Param") = pm

            ' The print page is opened with query value P=ERR1 and the given window title. This
            ' happens after all probes, so the screen markers are complete by then.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' ret becomes True only here, after every earlier step in the Try has completed
            ' without an exception.
            ret = True
            ' Returning inside the Try still runs the Finally block, so Close happens after the
            ' return value is fixed.
            Return ret

        Catch ex As Exception
            ' JMsgBox receives the method name and the exception text. ret is still False at this
            ' point, so the caller sees a failed check.
            Call JMsgBox("Data_Check", ex.Message)
            Return ret
        Finally

            ' クローズ処理 
            Call cCheck.Close()

        End Try

    End Function


    ''' <summary>
    ''' Builds a SELECT statement as a string and returns it without executing it. The row filter
    ''' uses the same page key fields that Data_Check passes to the checker.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sql As String = ""

        sql = "select "
        ' NENDO, TCD and HCD are selected first, so each returned row carries its own key
        ' alongside the item values.
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"

        ' The item columns follow the pattern J0 + block digit (2, 3 or 5) + row digit (1 to 5) +
        ' column digit (1 to 6). Each is aliased with a tb1_ prefix, for example J0211 as
        ' tb1_J0211, so readers of the result must use the aliased names.
        sql = sql & ",tb1.J0211 as tb1_J0211"
        sql = sql & ",tb1.J0212 as tb1_J0212"
        sql = sql & ",tb1.J0213 as tb1_J0213"
        sql = sql & ",tb1.J0214 as tb1_J0214"
        sql = sql & ",tb1.J0215 as tb1_J0215"
        sql = sql & ",tb1.J0216 as tb1_J0216"
        sql = sql & ",tb1.J0221 as tb1_J0221"
        sql = sql & ",tb1.J0222 as tb1_J0222"
        sql = sql & ",tb1.J0223 as tb1_J0223"
        sql = sql & ",tb1.J0224 as tb1_J0224"
        sql = sql & ",tb1.J0225 as tb1_J0225"
        sql = sql & ",tb1.J0226 as tb1_J0226"
        sql = sql & ",tb1.J0231 as tb1_J0231"
        sql = sql & ",tb1.J0232 as tb1_J0232"
        sql = sql & ",tb1.J0233 as tb1_J0233"
        sql = sql & ",tb1.J0234 as tb1_J0234"
        sql = sql & ",tb1.J0235 as tb1_J0235"
        sql = sql & ",tb1.J0236 as tb1_J0236"
        sql = sql & ",tb1.J0241 as tb1_J0241"
        sql = sql & ",tb1.J0242 as tb1_J0242"
        sql = sql & ",tb1.J0243 as tb1_J0243"
        sql = sql & ",tb1.J0244 as tb1_J0244"
        sql = sql & ",tb1.J0245 as tb1_J0245"
        sql = sql & ",tb1.J0246 as tb1_J0246"
        sql = sql & ",tb1.J0251 as tb1_J0251"
        sql = sql & ",tb1.J0252 as tb1_J0252"
        sql = sql & ",tb1.J0253 as tb1_J0253"
        sql = sql & ",tb1.J0254 as tb1_J0254"
        sql = sql & ",tb1.J0255 as tb1_J0255"
        sql = sql & ",tb1.J0256 as tb1_J0256"
        sql = sql & ",tb1.J0311 as tb1_J0311"
        sql = sql & ",tb1.J0312 as tb1_J0312"
        sql = sql & ",tb1.J0313 as tb1_J0313"
        sql = sql & ",tb1.J0314 as tb1_J0314"
        sql = sql & ",tb1.J0315 as tb1_J0315"
        sql = sql & ",tb1.J0316 as tb1_J0316"
        sql = sql & ",tb1.J0321 as tb1_J0321"
        sql = sql & ",tb1.J0322 as tb1_J0322"
        sql = sql & ",tb1.J0323 as tb1_J0323"
        sql = sql & ",tb1.J0324 as tb1_J0324"
        sql = sql & ",tb1.J0325 as tb1_J0325"
        sql = sql & ",tb1.J0326 as tb1_J0326"
        sql = sql & ",tb1.J0331 as tb1_J0331"
        sql = sql & ",tb1.J0332 as tb1_J0332"
        sql = sql & ",tb1.J0333 as tb1_J0333"
        sql = sql & ",tb1.J0334 as tb1_J0334"
        sql = sql & ",tb1.J0335 as tb1_J0335"
        sql = sql & ",tb1.J0336 as tb1_J0336"
        sql = sql & ",tb1.J0341 as tb1_J0341"
        sql = sql & ",tb1.J0342 as tb1_J0342"
        sql = sql & ",tb1.J0343 as tb1_J0343"
        sql = sql & ",tb1.J0344 as tb1_J0344"
        sql = sql & ",tb1.J0345 as tb1_J0345"
        sql = sql & ",tb1.J0346 as tb1_J0346"
        sql = sql & ",tb1.J0351 as tb1_J0351"
        sql = sql & ",tb1.J0352 as tb1_J0352"
        sql = sql & ",tb1.J0353 as tb1_J0353"
        sql = sql & ",tb1.J0354 as tb1_J0354"
        sql = sql & ",tb1.J0355 as tb1_J0355"
        sql = sql & ",tb1.J0356 as tb1_J0356"
        sql = sql & ",tb1.J0511 as tb1_J0511"
        sql = sql & ",tb1.J0512 as tb1_J0512"
        sql = sql & ",tb1.J0513 as tb1_J0513"
        sql = sql & ",tb1.J0514 as tb1_J0514"
        sql = sql & ",tb1.J0515 as tb1_J0515"
        sql = sql & ",tb1.J0516 as tb1_J0516"
        sql = sql & ",tb1.J0521 as tb1_J0521"
        sql = sql & ",tb1.J0522 as tb1_J0522"
        sql = sql & ",tb1.J0523 as tb1_J0523"
        sql = sql & ",tb1.J0524 as tb1_J0524"
        sql = sql & ",tb1.J0525 as tb1_J0525"
        sql = sql & ",tb1.J0526 as tb1_J0526"

        ' The J053x to J055x columns complete the block-5 items, giving 90 item columns in total:
        ' 3 blocks times 5 rows times 6 columns.
        sql = sql & ",tb1.J0531 as tb1_J0531"
        sql = sql & ",tb1.J0532 as tb1_J0532"
        sql = sql & ",tb1.J0533 as tb1_J0533"
        sql = sql & ",tb1.J0534 as tb1_J0534"
        sql = sql & ",tb1.J0535 as tb1_J0535"
        sql = sql & ",tb1.J0536 as tb1_J0536"
        sql = sql & ",tb1.J0541 as tb1_J0541"
        sql = sql & ",tb1.J0542 as tb1_J0542"
        sql = sql & ",tb1.J0543 as tb1_J0543"
        sql = sql & ",tb1.J0544 as tb1_J0544"
        sql = sql & ",tb1.J0545 as tb1_J0545"
        sql = sql & ",tb1.J0546 as tb1_J0546"
        sql = sql & ",tb1.J0551 as tb1_J0551"
        sql = sql & ",tb1.J0552 as tb1_J0552"
        sql = sql & ",tb1.J0553 as tb1_J0553"
        sql = sql & ",tb1.J0554 as tb1_J0554"
        sql = sql & ",tb1.J0555 as tb1_J0555"
        sql = sql & ",tb1.J0556 as tb1_J0556"
        ' UPDCHK is read together with the items, so the returned row also carries that column's
        ' current value.
        sql = sql & ",tb1.UPDCHK as tb1_UPDCHK"
        sql = sql & " from JISY1011 as tb1"

        ' NENDO is compared as quoted text, while TCD and HCD are written bare as numbers through
        ' ToString. HCD must both equal the insurer number and fall between 300 and 887. With TCD
        ' 13 and HCD 301 the row can match, but with HCD 250 the range test excludes every row and
        ' the query returns nothing. DIV is fixed to the literal 01.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & _
                    " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD =  " & _
                             gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & _
                    " tb1.HCD between 300 and 887" & " and " & _
                    " tb1.DIV = 01"

        ' A closing semicolon ends the statement text.
        sql = sql & ";"
        ' Assigning to the function name sets the return value, which is the finished SQL string.
        Sql_Select_Set = sql

    End Function

End Class
