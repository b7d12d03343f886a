' Renders the J060113Z印 report as a PDF straight into the HTTP response. Page_Load copies the
' parameters in Session("Param") into page fields, gets a DataSet from the query built by
' Sql_Select_Set, binds its first table to the local report and writes the rendered bytes.
' Sql_Select_Set reads those fields, so they must be set before it is called. It returns the
' JISY07011 counts for one 年度 and prefecture, joined with insurer, prefecture, 状況F and GENGO
' values and eleven year labels used as report headings. Errors go to JMsgBox, which writes an
' alert script into the response.
Imports Microsoft
Imports Microsoft.Reporting.WebForms

Public Class J060113Z印
    Inherits System.Web.UI.Page

    '----------------------------------------------------------------------------------
    ' グローバル定義
    '----------------------------------------------------------------------------------
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                ' 都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                   ' 保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                        ' 処理年月
    Dim gﾈﾝﾄﾞ As Date                        ' 年度
    ''' <summary>
    ''' gdiv supplies the last two digits of gchkkey.
    ''' </summary>
    Dim gdiv As Integer
    Dim gmenu As String                         ' 呼元画面
    Dim gikbn1 As Integer                   ' 印刷対象区分１
    Dim gikbn2 As Integer                   ' 印刷対象区分２
    Dim gikbn3 As Integer                   ' 印刷対象区分３
    Dim gskbn1 As String                    ' 対象者選択区分１
    Dim gskbn2 As String                    ' 対象者選択区分２
    Dim gskbn3 As String                    ' 対象者選択区分３
    Dim gchkkey As String                   ' チェックキー

    Dim gupdchk(8) As String
    '----------------------------------------------------------------------------------
    ' 共通クラス定義
    '----------------------------------------------------------------------------------
    Dim cm As New ClsCommon                         ' 共通処理クラス
    '----------------------------------------------------------------------------------
    ' 共通クラス定義
    '----------------------------------------------------------------------------------
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without session parameters the page redirects to the login page in timeout mode;
        ' Response.Redirect ends the response, so the code below never runs with an empty pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                    ' ログインＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ          ' 都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                ' 保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                          ' 処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                            ' 年度
        gdiv = pm.gdiv
        gmenu = pm.gmenu                        ' 呼元画面
        gikbn1 = pm.gikbn1                      ' 印刷対象区分１
        gikbn2 = pm.gikbn2                      ' 印刷対象区分２
        gikbn3 = pm.gikbn3                      ' 印刷対象区分３
        gskbn1 = pm.gskbn1                      ' 対象者選択区分１
        gskbn2 = pm.gskbn2                      ' 対象者選択区分２
        gskbn3 = pm.gskbn3                      ' 対象者選択区分３
        ' The key joins the 年度 year, the 処理年月 as yyyyMM, a two-digit prefecture, a three-digit
        ' insurer and a two-digit gdiv; for example, 年度 2020, 処理年月 2020-06, prefecture 5, insurer
        ' 301 and gdiv 10 give "20202020060530110".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim ApPath As String
        ' ApPath is the physical folder of the application root, which is where the .rdlc file is
        ' looked up.
        ApPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim Con As OdbcDbIf = New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource

        ' The SQL is built outside the Try, so an exception raised while building it bypasses both
        ' JMsgBox and the Finally block.
        Dim str_select As String = Sql_Select_Set()
        Try
            '保険者マスタのデータセットを作成

            '保険者マスタのデータを取得
            Call Con.Connect("kokuho", "kokuho", "<password>", -1)
            ' ExecuteSql3 returns a whole DataSet, but only its first table is bound to the report
            ' below.
            ds = Con.ExecuteSql3(str_select, -1)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' single DataSet1 source are set.
            ReportViewer1.Reset()  'リセット
            ReportViewer1.LocalReport.ReportPath = ApPath + "J060113Z印.rdlc"

            '保険者マスタのデータソースを登録
            rds.Name = "DataSet1"
            ' The ReportViewer matches data sources to the report's data sets by name, so rds.Name
            ' has to equal the data set name inside J060113Z印.rdlc.
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Rendering to "PDF" returns the whole document as one byte array; the optional
            ' device-info and output parameters are passed as Nothing.
            Dim byteViewer As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Byte array 
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(byteViewer)
            ' Response.End raises ThreadAbortException, and the empty first Catch swallows it so a
            ' delivered PDF is not reported as an error; the Finally block still disconnects.
            Response.End()

            ' データセットの破棄
            ds.Dispose()
            rds = Nothing
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' エラー処理
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            ' ＤＢ切断
            Call Con.Disconnect()
        End Try

    End Sub

    '----------------------------------------------------------------------------------
    ' 　機能：ＳＱＬ文の編集
    ' 戻り値：ＳＱＬ文
    '----------------------------------------------------------------------------------
    ' 　　注：データを抽出するＳＱＬ文を組み立てる
    '----------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String
        Dim str As String = ""
        ' Each tb1 column is returned under a tb1_ alias, and the header columns under hm1_, tm1_,
        ' jm1_, gm1_, gm2_ and gm3_ prefixes, naming the table each value came from.
        str = "select "
        ''''************************ 項目 ***************************
        '''第303号様式～第320号様式
        '''非該当者数
        str += " tb1.NENDO as tb1_NENDO"
        str += ",tb1.TCD as tb1_TCD"
        str += ",tb1.HCD as tb1_HCD"
        ''''************************** 基　本 ****************************
        str += ",tb1.J2201 as tb1_J2201"
        str += ",tb1.J2205 as tb1_J2205"
        ''''********************************* 傷　病*******************************
        str += ",tb1.J2501 as tb1_J2501"
        str += ",tb1.J2505 as tb1_J2505"
        ''''******************************** 療養費 *******************************
        str += ",tb1.J2801 as tb1_J2801"
        str += ",tb1.J2805 as tb1_J2805"
        ''''************************** 第320号様式～第323号様式 *********************
        '''被保険者数
        str += ",tb1.J204001 as tb1_J204001"
        str += ",tb1.J204002 as tb1_J204002"
        str += ",tb1.J204003 as tb1_J204003"
        str += ",tb1.J204004 as tb1_J204004"
        str += ",tb1.J204005 as tb1_J204005"
        str += ",tb1.J204006 as tb1_J204006"
        str += ",tb1.J204007 as tb1_J204007"
        str += ",tb1.J204008 as tb1_J204008"
        str += ",tb1.J204009 as tb1_J204009"
        '''内長期入院非該当者数
        str += ",tb1.J204101 as tb1_J204101"
        str += ",tb1.J204102 as tb1_J204102"
        str += ",tb1.J204103 as tb1_J204103"
        str += ",tb1.J204104 as tb1_J204104"
        str += ",tb1.J204105 as tb1_J204105"
        str += ",tb1.J204106 as tb1_J204106"
        str += ",tb1.J204107 as tb1_J204107"
        str += ",tb1.J204108 as tb1_J204108"
        str += ",tb1.J204109 as tb1_J204109"
        '''受診率算定対象者
        '''診療報酬年間分
        str += ",tb1.J204401 as tb1_J204401"
        str += ",tb1.J204402 as tb1_J204402"
        str += ",tb1.J204403 as tb1_J204403"
        str += ",tb1.J204404 as tb1_J204404"
        str += ",tb1.J204405 as tb1_J204405"
        str += ",tb1.J204406 as tb1_J204406"
        str += ",tb1.J204407 as tb1_J204407"
        str += ",tb1.J204408 as tb1_J204408"
        str += ",tb1.J204409 as tb1_J204409"
        '''保険者異動者分
        str += ",tb1.J204501 as tb1_J204501"
        str += ",tb1.J204502 as tb1_J204502"
        str += ",tb1.J204503 as tb1_J204503"
        str += ",tb1.J204504 as tb1_J204504"
        str += ",tb1.J204505 as tb1_J204505"
        str += ",tb1.J204506 as tb1_J204506"
        str += ",tb1.J204507 as tb1_J204507"
        str += ",tb1.J204508 as tb1_J204508"
        str += ",tb1.J204509 as tb1_J204509"
        ''''****************************** 第333号様式～第336号様式 ************************************
        '''受診者延人数
        '''通院
        str += ",tb1.J234101 as tb1_J234101"
        str += ",tb1.J234102 as tb1_J234102"
        str += ",tb1.J234103 as tb1_J234103"
        str += ",tb1.J234104 as tb1_J234104"
        str += ",tb1.J234105 as tb1_J234105"
        str += ",tb1.J234106 as tb1_J234106"
        str += ",tb1.J234107 as tb1_J234107"
        str += ",tb1.J234108 as tb1_J234108"
        str += ",tb1.J234109 as tb1_J234109"
        '''診療所
        str += ",tb1.J234501 as tb1_J234501"
        str += ",tb1.J234502 as tb1_J234502"
        str += ",tb1.J234503 as tb1_J234503"
        str += ",tb1.J234504 as tb1_J234504"
        str += ",tb1.J234505 as tb1_J234505"
        str += ",tb1.J234506 as tb1_J234506"
        str += ",tb1.J234507 as tb1_J234507"
        str += ",tb1.J234508 as tb1_J234508"
        str += ",tb1.J234509 as tb1_J234509"
        '''療養病床数(入院患者数)
        '''一般
        str += ",tb1.J264101 as tb1_J264101"
        str += ",tb1.J264102 as tb1_J264102"
        str += ",tb1.J264103 as tb1_J264103"
        str += ",tb1.J264104 as tb1_J264104"
        str += ",tb1.J264105 as tb1_J264105"
        str += ",tb1.J264106 as tb1_J264106"
        str += ",tb1.J264107 as tb1_J264107"
        str += ",tb1.J264108 as tb1_J264108"
        str += ",tb1.J264109 as tb1_J264109"
        '''結核
        str += ",tb1.J264501 as tb1_J264501"
        str += ",tb1.J264502 as tb1_J264502"
        str += ",tb1.J264503 as tb1_J264503"
        str += ",tb1.J264504 as tb1_J264504"
        str += ",tb1.J264505 as tb1_J264505"
        str += ",tb1.J264506 as tb1_J264506"
        str += ",tb1.J264507 as tb1_J264507"
        str += ",tb1.J264508 as tb1_J264508"
        str += ",tb1.J264509 as tb1_J264509"
        ''''ヘッター項目
        ''''年度
        str += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Each Wareki column is the cm.GetWarekiR text for gﾈﾝﾄﾞ moved by whole years, with spaces
        ' removed, returned as a constant string column; Wareki1 to Wareki5 are one to five years
        ' later and Wareki01 to Wareki05 one to five years earlier.
        str += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        str += ",'" & cm.GetWarekiR(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        str += ",'" & cm.GetWarekiR(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        str += ",'" & cm.GetWarekiR(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        str += ",'" & cm.GetWarekiR(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        str += ",'" & cm.GetWarekiR(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        str += ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        str += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        str += ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        str += ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        str += ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        ''''団体名称（全角４０文字）
        str += ", hm1.TNM as hm1_TNM"
        ''''保険者名称（全角４０文字）
        str += ", hm1.HNM as hm1_HNM"
        ''''都道府県名称（全角４０文字）
        str += ", tm1.TNM as tm1_TNM"
        ''''保険者番号
        str += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ''印刷Ｆ(1=印刷済)
        str += ", jm1.印刷F as jm1_印刷F"
        ''最終処理（日付）
        str += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ''最終処理（時間）
        str += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ''元号（当年）
        str += ", gm1.GENGO as gm1_GENGO"
        ''開始年月（当年）
        str += ", gm1.SDATE as gm1_SDATE"
        '''''元号（処理年月）
        str += ", gm2.GENGO as gm2_GENGO"
        '''開始年月（処理年月）
        str += ", gm2.SDATE as gm2_SDATE"
        '''元号（診療報酬）
        str += ", gm3.GENGO as gm3_GENGO"
        '''''開始年月（診療報酬）
        str += ", gm3.SDATE as gm3_SDATE"

        ' stuki is three months before gﾈﾝｹﾞﾂ when the insurer number is 0, 1 to 299 or 999, and
        ' two months before it otherwise; for example, 処理年月 2020-06-01 with insurer 350 gives
        ' 2020-04-01.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is written into the SQL in the Date's default string form, while the GENGO join
        ' below formats it as yyyyMMdd.
        str += ",'" & stuki & "' as stuki"

        ''''************************** テーブル *******************************
        str += " from JISY07011 as tb1"
        ''''団体
        str += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        '''''都道府県
        str += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ''''*************************保険者マスタ紐付 (項目-印刷完了)*********************
        ''''処理Ｆ
        str += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 "
        ' Grouping on every selected column collapses identical 状況F rows into one before the join.
        str += "from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 "
        ' Only DIV 'J' progress rows are joined, and because the join is a left join, tb1 rows
        ' with no 状況F entry still appear with null 印刷F and check date and time.
        str += "on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ''''元号（当年）
        str += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' gm1 is the GENGO row whose SDATE to EDATE range contains gﾈﾝﾄﾞ, compared as yyyyMMdd
        ' strings, whose text order matches date order.
        str += " AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ''''元号（診療月）
        str += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm2 picks the GENGO row covering gﾈﾝｹﾞﾂ in the same way.
        str += " AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ''''元号（診療報酬日付）
        str += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "'"
        ' gm3 picks the GENGO row covering stuki, so the report can label the period two or three
        ' months before 処理年月.
        str += " AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ''''******************************** ＷＨＥＲＥ **********************************
        str += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "   and    " & gikbn1.ToString() & " = 0) or ( " _
            & "(select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1 " _
            & "  and    " & gikbn1.ToString() & "= 1))" _
            & "   and   tb1.HCD between 300 and 887   and    tb1.DIV = 10"
        ''''*********************************** 並び *******************************
        '保険者番号 順
        str += " ORDER BY tb1.hcd "

        ' Rows come out in ascending HCD order, and the statement is closed with a semicolon, as
        ' in the HJERR query.
        str += ";"

        Return str
    End Function

    '----------------------------------------------------------------------------------
    ' 　機能：アラート画面表示処理
    ' 戻り値：なし
    ' 　　注：Closeタグ
    '----------------------------------------------------------------------------------
    ' 引き数：pMsg1       :タイトル
    '       ：pMsg2       :メッセージ
    '----------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim Script As String

        '' スクリプトの設定
        Script = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks in both texts so an exception
        ' message stays inside the alert string; the block goes out through Response.Write, so it
        ' is emitted wherever the response currently stands instead of being registered as a
        ' startup script.
        Script += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        Script += "<" & "/script>"

        '' スクリプトの実行
        Response.Write(Script)
    End Sub
End Class
