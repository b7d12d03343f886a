' Builds a PDF report from joined database rows and streams it back as the HTTP response.
' Page_Load copies the session's parameter structure into the page fields, then calls
' Sql_Select_Set, which reads those fields to build one SELECT string. Page_Load runs that query
' through the ODBC wrapper, binds the first result table to a local RDLC report, renders it as PDF
' and writes the bytes out. The fields must be filled before Sql_Select_Set runs, because the
' year, month, prefecture and insurer numbers and gikbn1 all go straight into the query text. Any
' failure other than the response ending is shown to the browser through JMsgBox.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms

''' <summary>
''' Page class whose only visible output is either the PDF bytes or a script alert; it renders no
''' page markup of its own on the success path.
''' </summary>
Public Class J06002印
    Inherits System.Web.UI.Page

    '共有クラス
    Private guserid As String           'ユーザーID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer   '都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer     '保険者番号
    ''' <summary>
    ''' Month value used to derive the target month dtStuki (two or three months earlier) and to
    ''' pick the era row joined as gm2.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date              '年月
    ''' <summary>
    ''' Fiscal-year value used in the NENDO filter, in the four era-name literals (Wareki02 to
    ''' Wareki1) and in the era row joined as gm1.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date               '年度
    Private gdiv As Integer             '抽出区分
    Private gmenu As String             'メニューコード
    ''' <summary>
    ''' Chooses the insurer filter in the WHERE clause: 0 keeps only rows whose HCD equals
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps rows whose insurer master row has SEL = 1.
    ''' </summary>
    Private gikbn1 As Integer           '印刷区分保険者
    Private gikbn2 As Integer           '保険者一覧印刷
    Private gikbn3 As Integer           '印刷範囲全体
    Private gskbn1 As String            '手続区分
    Private gskbn2 As String            '改定区分
    Private gskbn3 As String            '診療年月区分
    Private gchkkey As String           'CHKKEY
    Private gupdchk(8) As String        'チェックキー項目配列

    '各クラス定義
    Dim cm As New ClsCommon            '共有関数
    ''' <summary>
    ''' Starts as a default structure and is replaced by the session copy in Page_Load; it is only
    ''' read there, to fill the fields above.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct   'ﾊﾟﾗﾒｰﾀ用（共通）

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With no "Param" in session the page redirects to login with mode=timeout;
        ' Response.Redirect with one argument ends the response, so nothing below runs and no
        ' query is built from empty fields.
        If IsNothing(Session("Param")) Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The session object must really be a Param_Struct; anything else makes CType throw
            ' here, outside the Try block.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '初期処理------------------------------------------------------------------------------------------
        '内部変数設定
        With pm
            ' Each value is copied into a page field so that Sql_Select_Set can read it without
            ' going back to the session.
            guserid = .guserid                                    '画面ログインＩＤ
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                      '都道府県番号
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                            '保険者番号
            gﾈﾝｹﾞﾂ = .gﾈﾝｹﾞﾂ                                      '年月
            gﾈﾝﾄﾞ = .gﾈﾝﾄﾞ                                        '年度
            gdiv = .gdiv                                          '抽出区分
            gmenu = .gmenu                                        'メニューコード
            gikbn1 = .gikbn1                                      '印刷区分保険者
            gikbn2 = .gikbn2                                      '保険者一覧印刷
            gikbn3 = .gikbn3                                      '印刷範囲全体
            gskbn1 = .gskbn1                                      '手続区分
            gskbn2 = .gskbn2                                      '改定区分
            gskbn3 = .gskbn3                                      '診療年月区分
            gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        End With

        ' Physical path of the application root; the report definition file is looked up directly
        ' under this folder.
        Dim ap As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        'データコネクション設定
        Dim _db As New OdbcDbIf
        ' This empty DataSet is replaced by the one ExecuteSql3 returns, so only the returned
        ' object is used afterwards.
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim sql_str As String

        'SQL文取得
        sql_str = Sql_Select_Set()

        ' Every database and report step sits inside this block so that the Finally clause can
        ' disconnect on success, on error and when the response is ended.
        Try

            '近年度データ取得
            _db.Connect("kokuho", "kokuho", "kokuho", -1)  '暫定（dbuserは念の為）
            ' The whole report comes from this single query; its first table is the only one bound
            ' to the report.
            ds = _db.ExecuteSql3(sql_str, -1)

            ' Reset clears any report definition and data sources already loaded in the viewer
            ' before the path and the single data source are set.
            ReportViewer1.Reset()
            ' The .rdlc file name is fixed, so renaming or moving the file breaks rendering at the
            ' Render call.
            ReportViewer1.LocalReport.ReportPath = ap & "J06002印.rdlc"

            'データソース定義
            rds.Name = "DataSet1"
            ' The name "DataSet1" must match the dataset name inside the RDLC definition, or the
            ' report cannot find its rows. If the query returned no table, Tables(0) throws and
            ' the general Catch reports it; a table with zero rows still renders, just without
            ' detail rows.
            rds.Value = ds.Tables(0)

            'データソース追加
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'PDF化
            Dim renderedBytes As Byte()
            ' Renders to PDF with no device settings; the five trailing Nothing arguments take the
            ' MIME type, encoding, file extension, stream IDs and warnings outputs, which are
            ' thrown away here.
            renderedBytes = ReportViewer1.LocalReport.Render(
                "PDF",
                Nothing,
                Nothing,
                Nothing,
                Nothing,
                Nothing,
                Nothing
            )

            'Response生成
            Response.ContentType = "Application/pdf"
            ' The content type is set just before this, so the browser treats the raw bytes as a
            ' PDF document rather than HTML.
            Response.BinaryWrite(renderedBytes)
            ' Response.End stops the request by raising ThreadAbortException; the first Catch
            ' absorbs it so a finished PDF is not reported as an error, and Finally still
            ' disconnects.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch tae As System.Threading.ThreadAbortException 'キャッチするedが発生するので
        Catch ex As Exception
            ' Any other exception is shown as a browser alert with "Page_Load" on the first line
            ' and the exception message on the second.
            JMsgBox("Page_Load", ex.Message)
            ' Leaving here still runs the Finally block first, so the connection is closed on the
            ' error path too.
            Exit Sub
        Finally
            ' Runs on every exit from the Try block, including the abort raised by Response.End,
            ' so the connection opened before the query is always closed.
            _db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds one SELECT as plain text. Each table column is aliased as its table alias, an
    ''' underscore and the column name (tb1_J0011, tb2_J3021), so tb1 and tb2 columns stay distinct
    ''' in the DataTable. Computed era columns subtract the era's start year from the row year and
    ''' add 1: a J0012 in 2021 under an era whose SDATE begins 2019 gives 2021 - 2019 + 1 = 3, then
    ''' "3年" plus month and day. The WHERE clause keeps the year gﾈﾝﾄﾞ, prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
    ''' HCD 1 to 299 and DIV 01, together with the gikbn1 insurer choice.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim Sql_strTmp As String = ""

        'データ取得用SQL生成
        Sql_strTmp = "select "
        ' Columns from tb1 are listed first; tb1 drives the query, and every later join hangs off
        ' its NENDO, TCD, HCD and DIV.
        Sql_strTmp = Sql_strTmp & " tb1.J0011 as tb1_J0011"
        Sql_strTmp = Sql_strTmp & ",tb1.NENDO as tb1_NENDO"
        Sql_strTmp = Sql_strTmp & ",tb1.TCD as tb1_TCD"
        Sql_strTmp = Sql_strTmp & ",tb1.HCD as tb1_HCD"
        Sql_strTmp = Sql_strTmp & ",tb1.J0012 as tb1_J0012"
        Sql_strTmp = Sql_strTmp & ",tb1.J0015 as tb1_J0015"
        Sql_strTmp = Sql_strTmp & ",tb1.J0019 as tb1_J0019"
        Sql_strTmp = Sql_strTmp & ",tb1.J0022 as tb1_J0022"
        Sql_strTmp = Sql_strTmp & ",tb1.J1212 as tb1_J1212"
        Sql_strTmp = Sql_strTmp & ",tb1.J1217 as tb1_J1217"
        Sql_strTmp = Sql_strTmp & ",tb1.J1218 as tb1_J1218"
        Sql_strTmp = Sql_strTmp & ",tb1.J2212 as tb1_J2212"
        Sql_strTmp = Sql_strTmp & ",tb1.J2217 as tb1_J2217"
        Sql_strTmp = Sql_strTmp & ",tb1.J2218 as tb1_J2218"
        Sql_strTmp = Sql_strTmp & ",tb1.J2021 as tb1_J2021"
        Sql_strTmp = Sql_strTmp & ",tb1.J2031 as tb1_J2031"
        Sql_strTmp = Sql_strTmp & ",tb1.J2201 as tb1_J2201"
        Sql_strTmp = Sql_strTmp & ",tb1.J2202 as tb1_J2202"
        Sql_strTmp = Sql_strTmp & ",tb1.J2207 as tb1_J2207"
        Sql_strTmp = Sql_strTmp & ",tb1.J2208 as tb1_J2208"
        Sql_strTmp = Sql_strTmp & ",tb1.J2205 as tb1_J2205"
        Sql_strTmp = Sql_strTmp & ",tb1.J2211 as tb1_J2211"
        Sql_strTmp = Sql_strTmp & ",tb1.J2215 as tb1_J2215"
        Sql_strTmp = Sql_strTmp & ",tb1.J2221 as tb1_J2221"
        Sql_strTmp = Sql_strTmp & ",tb1.J204001 as tb1_J204001"
        Sql_strTmp = Sql_strTmp & ",tb1.J204002 as tb1_J204002"
        Sql_strTmp = Sql_strTmp & ",tb1.J204003 as tb1_J204003"
        Sql_strTmp = Sql_strTmp & ",tb1.J204004 as tb1_J204004"
        Sql_strTmp = Sql_strTmp & ",tb1.J204005 as tb1_J204005"
        Sql_strTmp = Sql_strTmp & ",tb1.J204006 as tb1_J204006"
        Sql_strTmp = Sql_strTmp & ",tb1.J204007 as tb1_J204007"
        Sql_strTmp = Sql_strTmp & ",tb1.J204008 as tb1_J204008"
        Sql_strTmp = Sql_strTmp & ",tb1.J204009 as tb1_J204009"
        Sql_strTmp = Sql_strTmp & ",tb1.J204101 as tb1_J204101"
        Sql_strTmp = Sql_strTmp & ",tb1.J204102 as tb1_J204102"
        Sql_strTmp = Sql_strTmp & ",tb1.J204103 as tb1_J204103"
        Sql_strTmp = Sql_strTmp & ",tb1.J204104 as tb1_J204104"
        Sql_strTmp = Sql_strTmp & ",tb1.J204105 as tb1_J204105"
        Sql_strTmp = Sql_strTmp & ",tb1.J204106 as tb1_J204106"
        Sql_strTmp = Sql_strTmp & ",tb1.J204107 as tb1_J204107"
        Sql_strTmp = Sql_strTmp & ",tb1.J204108 as tb1_J204108"
        Sql_strTmp = Sql_strTmp & ",tb1.J204109 as tb1_J204109"
        Sql_strTmp = Sql_strTmp & ",tb1.J204201 as tb1_J204201"
        Sql_strTmp = Sql_strTmp & ",tb1.J204202 as tb1_J204202"
        Sql_strTmp = Sql_strTmp & ",tb1.J204203 as tb1_J204203"
        Sql_strTmp = Sql_strTmp & ",tb1.J204204 as tb1_J204204"
        Sql_strTmp = Sql_strTmp & ",tb1.J204205 as tb1_J204205"
        Sql_strTmp = Sql_strTmp & ",tb1.J204206 as tb1_J204206"
        Sql_strTmp = Sql_strTmp & ",tb1.J204207 as tb1_J204207"
        Sql_strTmp = Sql_strTmp & ",tb1.J204208 as tb1_J204208"
        Sql_strTmp = Sql_strTmp & ",tb1.J204209 as tb1_J204209"
        Sql_strTmp = Sql_strTmp & ",tb1.J204701 as tb1_J204701"
        Sql_strTmp = Sql_strTmp & ",tb1.J204702 as tb1_J204702"
        Sql_strTmp = Sql_strTmp & ",tb1.J204703 as tb1_J204703"
        Sql_strTmp = Sql_strTmp & ",tb1.J204704 as tb1_J204704"
        Sql_strTmp = Sql_strTmp & ",tb1.J204705 as tb1_J204705"
        Sql_strTmp = Sql_strTmp & ",tb1.J204706 as tb1_J204706"
        Sql_strTmp = Sql_strTmp & ",tb1.J204707 as tb1_J204707"
        Sql_strTmp = Sql_strTmp & ",tb1.J204708 as tb1_J204708"
        Sql_strTmp = Sql_strTmp & ",tb1.J204709 as tb1_J204709"
        Sql_strTmp = Sql_strTmp & ",tb1.J204801 as tb1_J204801"
        Sql_strTmp = Sql_strTmp & ",tb1.J204802 as tb1_J204802"
        Sql_strTmp = Sql_strTmp & ",tb1.J204803 as tb1_J204803"
        Sql_strTmp = Sql_strTmp & ",tb1.J204804 as tb1_J204804"
        Sql_strTmp = Sql_strTmp & ",tb1.J204805 as tb1_J204805"
        Sql_strTmp = Sql_strTmp & ",tb1.J204806 as tb1_J204806"
        Sql_strTmp = Sql_strTmp & ",tb1.J204807 as tb1_J204807"
        Sql_strTmp = Sql_strTmp & ",tb1.J204808 as tb1_J204808"
        Sql_strTmp = Sql_strTmp & ",tb1.J204809 as tb1_J204809"
        Sql_strTmp = Sql_strTmp & ",tb1.J204401 as tb1_J204401"
        Sql_strTmp = Sql_strTmp & ",tb1.J204402 as tb1_J204402"
        Sql_strTmp = Sql_strTmp & ",tb1.J204403 as tb1_J204403"
        Sql_strTmp = Sql_strTmp & ",tb1.J204404 as tb1_J204404"
        Sql_strTmp = Sql_strTmp & ",tb1.J204405 as tb1_J204405"
        Sql_strTmp = Sql_strTmp & ",tb1.J204406 as tb1_J204406"
        Sql_strTmp = Sql_strTmp & ",tb1.J204407 as tb1_J204407"
        Sql_strTmp = Sql_strTmp & ",tb1.J204408 as tb1_J204408"
        Sql_strTmp = Sql_strTmp & ",tb1.J204409 as tb1_J204409"
        Sql_strTmp = Sql_strTmp & ",tb1.J204501 as tb1_J204501"
        Sql_strTmp = Sql_strTmp & ",tb1.J204502 as tb1_J204502"
        Sql_strTmp = Sql_strTmp & ",tb1.J204503 as tb1_J204503"
        Sql_strTmp = Sql_strTmp & ",tb1.J204504 as tb1_J204504"
        Sql_strTmp = Sql_strTmp & ",tb1.J204505 as tb1_J204505"
        Sql_strTmp = Sql_strTmp & ",tb1.J204506 as tb1_J204506"
        Sql_strTmp = Sql_strTmp & ",tb1.J204507 as tb1_J204507"
        Sql_strTmp = Sql_strTmp & ",tb1.J204508 as tb1_J204508"
        Sql_strTmp = Sql_strTmp & ",tb1.J204509 as tb1_J204509"
        ' Columns from tb2 come through an inner join on NENDO, TCD, HCD and DIV, so a tb1 row
        ' with no matching tb2 row is left out of the report entirely.
        Sql_strTmp = Sql_strTmp & ",tb2.J3021 as tb2_J3021"
        Sql_strTmp = Sql_strTmp & ",tb2.J3031 as tb2_J3031"
        Sql_strTmp = Sql_strTmp & ",tb2.J3201 as tb2_J3201"
        Sql_strTmp = Sql_strTmp & ",tb2.J3202 as tb2_J3202"
        Sql_strTmp = Sql_strTmp & ",tb2.J3205 as tb2_J3205"
        Sql_strTmp = Sql_strTmp & ",tb2.J3211 as tb2_J3211"
        Sql_strTmp = Sql_strTmp & ",tb2.J3215 as tb2_J3215"
        Sql_strTmp = Sql_strTmp & ",tb2.J3207 as tb2_J3207"
        Sql_strTmp = Sql_strTmp & ",tb2.J5213 as tb2_J5213"
        Sql_strTmp = Sql_strTmp & ",tb2.J3212 as tb2_J3212"
        Sql_strTmp = Sql_strTmp & ",tb2.J3217 as tb2_J3217"
        Sql_strTmp = Sql_strTmp & ",tb2.J5212 as tb2_J5212"
        Sql_strTmp = Sql_strTmp & ",tb2.J5217 as tb2_J5217"
        Sql_strTmp = Sql_strTmp & ",tb2.J5211 as tb2_J5211"
        Sql_strTmp = Sql_strTmp & ",tb2.J5215 as tb2_J5215"
        Sql_strTmp = Sql_strTmp & ",tb2.J5218 as tb2_J5218"
        Sql_strTmp = Sql_strTmp & ",tb2.J3191 as tb2_J3191"
        Sql_strTmp = Sql_strTmp & ",tb2.J5191 as tb2_J5191"
        Sql_strTmp = Sql_strTmp & ",tb2.J3208 as tb2_J3208"
        Sql_strTmp = Sql_strTmp & ",tb2.J3218 as tb2_J3218"
        Sql_strTmp = Sql_strTmp & ",tb2.J5219 as tb2_J5219"
        Sql_strTmp = Sql_strTmp & ",tb2.J5220 as tb2_J5220"
        Sql_strTmp = Sql_strTmp & ",tb2.J4212 as tb2_J4212"
        Sql_strTmp = Sql_strTmp & ",tb2.J4217 as tb2_J4217"
        Sql_strTmp = Sql_strTmp & ",tb2.J4218 as tb2_J4218"
        Sql_strTmp = Sql_strTmp & ",tb2.J2191 as tb2_J2191"
        Sql_strTmp = Sql_strTmp & ",tb2.J3221 as tb2_J3221"
        Sql_strTmp = Sql_strTmp & ",tb2.J304001 as tb2_J304001"
        Sql_strTmp = Sql_strTmp & ",tb2.J304002 as tb2_J304002"
        Sql_strTmp = Sql_strTmp & ",tb2.J304003 as tb2_J304003"
        Sql_strTmp = Sql_strTmp & ",tb2.J304004 as tb2_J304004"
        Sql_strTmp = Sql_strTmp & ",tb2.J304005 as tb2_J304005"
        Sql_strTmp = Sql_strTmp & ",tb2.J304006 as tb2_J304006"
        Sql_strTmp = Sql_strTmp & ",tb2.J304007 as tb2_J304007"
        Sql_strTmp = Sql_strTmp & ",tb2.J304008 as tb2_J304008"
        Sql_strTmp = Sql_strTmp & ",tb2.J304009 as tb2_J304009"
        Sql_strTmp = Sql_strTmp & ",tb2.J304101 as tb2_J304101"
        Sql_strTmp = Sql_strTmp & ",tb2.J304102 as tb2_J304102"
        Sql_strTmp = Sql_strTmp & ",tb2.J304103 as tb2_J304103"
        Sql_strTmp = Sql_strTmp & ",tb2.J304104 as tb2_J304104"
        Sql_strTmp = Sql_strTmp & ",tb2.J304105 as tb2_J304105"
        Sql_strTmp = Sql_strTmp & ",tb2.J304106 as tb2_J304106"
        Sql_strTmp = Sql_strTmp & ",tb2.J304107 as tb2_J304107"
        Sql_strTmp = Sql_strTmp & ",tb2.J304108 as tb2_J304108"
        Sql_strTmp = Sql_strTmp & ",tb2.J304109 as tb2_J304109"
        Sql_strTmp = Sql_strTmp & ",tb2.J304201 as tb2_J304201"
        Sql_strTmp = Sql_strTmp & ",tb2.J304202 as tb2_J304202"
        Sql_strTmp = Sql_strTmp & ",tb2.J304203 as tb2_J304203"
        Sql_strTmp = Sql_strTmp & ",tb2.J304204 as tb2_J304204"
        Sql_strTmp = Sql_strTmp & ",tb2.J304205 as tb2_J304205"
        Sql_strTmp = Sql_strTmp & ",tb2.J304206 as tb2_J304206"
        Sql_strTmp = Sql_strTmp & ",tb2.J304207 as tb2_J304207"
        Sql_strTmp = Sql_strTmp & ",tb2.J304208 as tb2_J304208"
        Sql_strTmp = Sql_strTmp & ",tb2.J304209 as tb2_J304209"
        Sql_strTmp = Sql_strTmp & ",tb2.J304401 as tb2_J304401"
        Sql_strTmp = Sql_strTmp & ",tb2.J304402 as tb2_J304402"
        Sql_strTmp = Sql_strTmp & ",tb2.J304403 as tb2_J304403"
        Sql_strTmp = Sql_strTmp & ",tb2.J304404 as tb2_J304404"
        Sql_strTmp = Sql_strTmp & ",tb2.J304405 as tb2_J304405"
        Sql_strTmp = Sql_strTmp & ",tb2.J304406 as tb2_J304406"
        Sql_strTmp = Sql_strTmp & ",tb2.J304407 as tb2_J304407"
        Sql_strTmp = Sql_strTmp & ",tb2.J304408 as tb2_J304408"
        Sql_strTmp = Sql_strTmp & ",tb2.J304409 as tb2_J304409"
        Sql_strTmp = Sql_strTmp & ",tb2.J304501 as tb2_J304501"
        Sql_strTmp = Sql_strTmp & ",tb2.J304502 as tb2_J304502"
        Sql_strTmp = Sql_strTmp & ",tb2.J304503 as tb2_J304503"
        Sql_strTmp = Sql_strTmp & ",tb2.J304504 as tb2_J304504"
        Sql_strTmp = Sql_strTmp & ",tb2.J304505 as tb2_J304505"
        Sql_strTmp = Sql_strTmp & ",tb2.J304506 as tb2_J304506"
        Sql_strTmp = Sql_strTmp & ",tb2.J304507 as tb2_J304507"
        Sql_strTmp = Sql_strTmp & ",tb2.J304508 as tb2_J304508"
        Sql_strTmp = Sql_strTmp & ",tb2.J304509 as tb2_J304509"
        Sql_strTmp = Sql_strTmp & ",tb2.J304701 as tb2_J304701"
        Sql_strTmp = Sql_strTmp & ",tb2.J304702 as tb2_J304702"
        Sql_strTmp = Sql_strTmp & ",tb2.J304703 as tb2_J304703"
        Sql_strTmp = Sql_strTmp & ",tb2.J304704 as tb2_J304704"
        Sql_strTmp = Sql_strTmp & ",tb2.J304705 as tb2_J304705"
        Sql_strTmp = Sql_strTmp & ",tb2.J304706 as tb2_J304706"
        Sql_strTmp = Sql_strTmp & ",tb2.J304707 as tb2_J304707"
        Sql_strTmp = Sql_strTmp & ",tb2.J304708 as tb2_J304708"
        Sql_strTmp = Sql_strTmp & ",tb2.J304709 as tb2_J304709"
        Sql_strTmp = Sql_strTmp & ",tb2.J304801 as tb2_J304801"
        Sql_strTmp = Sql_strTmp & ",tb2.J304802 as tb2_J304802"
        Sql_strTmp = Sql_strTmp & ",tb2.J304803 as tb2_J304803"
        Sql_strTmp = Sql_strTmp & ",tb2.J304804 as tb2_J304804"
        Sql_strTmp = Sql_strTmp & ",tb2.J304805 as tb2_J304805"
        Sql_strTmp = Sql_strTmp & ",tb2.J304806 as tb2_J304806"
        Sql_strTmp = Sql_strTmp & ",tb2.J304807 as tb2_J304807"
        Sql_strTmp = Sql_strTmp & ",tb2.J304808 as tb2_J304808"
        Sql_strTmp = Sql_strTmp & ",tb2.J304809 as tb2_J304809"
        '元号
        Sql_strTmp = Sql_strTmp & ",gm10.GENGO as gm10_GENGO"
        'レセ受付日(和暦)
        Sql_strTmp = Sql_strTmp & ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI"
        '元号
        Sql_strTmp = Sql_strTmp & ",gm11.GENGO as gm11_GENGO"
        '年月(和暦)
        Sql_strTmp = Sql_strTmp & ",to_char(to_number(to_char(tb1.J0019,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0019,'FMMM月FMDD日') as gm11_WAREKI"

        '共通----------------
        '和暦
        Sql_strTmp = Sql_strTmp & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ' The four Wareki literals are GetWareki results for two years before, one year before,
        ' the same year and one year after gﾈﾝﾄﾞ, with spaces removed. They are embedded as quoted
        ' constants, so every row carries the same four values.
        Sql_strTmp = Sql_strTmp & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_strTmp = Sql_strTmp & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_strTmp = Sql_strTmp & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        '保険者名称
        Sql_strTmp = Sql_strTmp & ", hm1.TNM as hm1_TNM"
        ' hm1 comes from a left join, so its name columns are null when the insurer master has no
        ' row for that TCD and HCD.
        Sql_strTmp = Sql_strTmp & ", hm1.HNM as hm1_HNM"
        '都道府県名称
        Sql_strTmp = Sql_strTmp & ", tm1.TNM as tm1_TNM"
        '保険者ｺｰﾄﾞ
        Sql_strTmp = Sql_strTmp & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '状況FデータF
        Sql_strTmp = Sql_strTmp & ", jm1.印刷F as jm1_印刷F"
        ' jm1 is a grouped subquery joined only where its DIV is 'J'; grouping merges identical
        ' rows, but several distinct 印刷F or check-time combinations for one key still give one
        ' report row each.
        Sql_strTmp = Sql_strTmp & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted in the query as 24-hour HH:MI:SS text, so the report
        ' receives a string, not a time value.
        Sql_strTmp = Sql_strTmp & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        '元号
        Sql_strTmp = Sql_strTmp & ", gm1.GENGO as gm1_GENGO"
        ' gm1, gm2 and gm3 are the era rows whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' dtStuki, compared as yyyyMMdd text; no matching row leaves these columns null.
        Sql_strTmp = Sql_strTmp & ", gm1.SDATE as gm1_SDATE"
        Sql_strTmp = Sql_strTmp & ", gm2.GENGO as gm2_GENGO"
        Sql_strTmp = Sql_strTmp & ", gm2.SDATE as gm2_SDATE"
        Sql_strTmp = Sql_strTmp & ", gm3.GENGO as gm3_GENGO"
        Sql_strTmp = Sql_strTmp & ", gm3.SDATE as gm3_SDATE"
        '対象月
        Dim dtStuki As Date = Microsoft.VisualBasic.IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is turned into text by VB's implicit conversion, so the stuki value follows the
        ' server culture's date format rather than a fixed pattern.
        Sql_strTmp = Sql_strTmp & ",'" & dtStuki & "' as stuki"

        '主スキーマ
        Sql_strTmp = Sql_strTmp & " from JISY07001 as tb1"

        '付属スキーマ
        Sql_strTmp = Sql_strTmp & " inner join JISY07002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        '共通部分-----------------------------------------------------------------------------------------------------------------------------------------------------------
        '保険者マスタ情報
        Sql_strTmp = Sql_strTmp & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        '都道府県
        Sql_strTmp = Sql_strTmp & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        '状況F情報
        Sql_strTmp = Sql_strTmp & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '----------------------------------------------------------------------------------------------------------------------------------------------------------
        '元号マスタ
        '年度
        Sql_strTmp = Sql_strTmp & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '年月
        Sql_strTmp = Sql_strTmp & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '対象月
        Sql_strTmp = Sql_strTmp & " left join GENGO as gm3 on gm3.SDATE <= '" & dtStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtStuki.ToString("yyyyMMdd") & "'"
        'レセ受付日用
        Sql_strTmp = Sql_strTmp & " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')"
        '年月(和暦)用
        Sql_strTmp = Sql_strTmp & " left join GENGO As gm11 On gm11.SDATE <= to_char(tb1.J0019, 'YYYYMMDD') AND gm11.EDATE >= to_char(tb1.J0019, 'YYYYMMDD')"

        '抽出条件（当処理は、UNION KEY：NENDO , TCD , HCD , DIV）
        '年度・都道府県、取りまとめ機関条件（保険者→単一 / 取りまとめ）、保険者、手続区分条件
        '★ 2020/05/25 初版->改定を自動的に拾うべく追加（手続区分条件）
        Sql_strTmp = Sql_strTmp & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                                  "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                                  "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" &
                                  " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" &
                                  "  and  tb1.HCD between 001 and 299" &
                                  "  and  tb1.DIV = 01"

        ' Rows come out in ascending tb1.hcd order, which sets their order in the rendered report.
        Sql_strTmp = Sql_strTmp & " order by tb1.hcd"

        ' The statement ends with a semicolon and is returned as is; Page_Load passes it to
        ' ExecuteSql3 without changing it.
        Sql_strTmp = Sql_strTmp & ";"

        'SQL文取得
        Return Sql_strTmp

    End Function


    ''' <summary>
    ''' Writes an inline script that shows both strings in a browser alert, one per line.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim MsgboxWindowString As String = "<script language=javascript>"
        ' Both parts go through JavaScriptStringEncode so that quotes or line breaks in an
        ' exception message cannot end the alert's string literal early; the "\n" between them is
        ' a JavaScript escape that gives the second line.
        MsgboxWindowString = MsgboxWindowString & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        MsgboxWindowString = MsgboxWindowString + "</script>"
        ' Response.Write adds the script to the response output, so the alert appears only if that
        ' output reaches the browser.
        Response.Write(MsgboxWindowString)

    End Sub

End Class
