' Builds a PDF report for one processing month and prefecture from session parameters, then
' streams it straight to the browser instead of rendering a page. Page_Load copies the login
' session's parameter block into page fields, calls Sql_Select_Set to turn those fields into one
' SQL statement, and runs it over ODBC. The first result table is bound to the local RDLC report,
' rendered as PDF and written to the response. Any other error is reported to the user through
' JMsgBox as a JavaScript alert. The fields must be filled before Sql_Select_Set runs, because the
' query text is built from them.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Web.HttpServerUtility
''' <summary>
''' Web page with no interactive output of its own; its response body is either the rendered PDF or
''' an error alert script.
''' </summary>
Public Class GC0印61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page fields are copied from the session parameter block on every load and are not kept
    ''' across postbacks.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Prefecture number; it is written as two digits in the check key and compared as a bare
    ''' number in the query.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Insurer number; it is written as three digits in the check key and is the insurer matched
    ''' when gikbn1 is 0.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Processing month; it filters tb1.TUKI and selects the era row gm2.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Fiscal year as a Date; only the year part goes into the check key, but the full date selects
    ''' the era row gm1.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String 'ogcode
    ''' <summary>
    ''' Only gikbn1 affects the query; gikbn2 and gikbn3 are copied but not read in the shown code.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String       '種別
    Dim gskbn2 As String       '種別
    Dim gskbn3 As String       '種別
    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so it has nine slots indexed 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String         '(0):選択 (1):都道府県 (3):年 (4):月 (5):財政 (6):県 (7):所

    Dim cm As New ClsCommon
    ''' <summary>
    ''' A default instance that Page_Load replaces with the session copy before any field is read.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '------------------------------------------------------------------------
        '   Ｐａｒａｍｅｔｅｒ　Ｓｅｔ
        '------------------------------------------------------------------------
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the request here, so the rest of Page_Load runs only when a
            ' session parameter block exists.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every value the page uses comes from this session object, which an earlier page must
            ' have stored under the key "Param".
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                'ログインＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                'ＤＢキー項目（都道府県番号）
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                    '（保険者番号）
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                            '処理年月（作業年月）
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ            '年度（対象年）
        gdiv = pm.gdiv
        gmenu = pm.gmenu                    ' oｇコード
        gikbn1 = pm.gikbn1                        ' 意識区分（県）  0:該当都道府県のみ 1:PCKの都道府県 2:全都道府県
        gikbn2 = pm.gikbn2                            ' 意識区分（所）  0:該当保険者のみ 1:選択された保険者 2:全保険者
        gikbn3 = pm.gikbn3                            ' 意識区分
        gskbn1 = pm.gskbn1                       ' 種別（本人・家族）
        gskbn2 = pm.gskbn2                           ' 種別（病院・薬局）
        gskbn3 = pm.gskbn3                                 ' 種別

        '************ 入力チェック処理開始 **************

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
            gdiv.ToString("d2")

        '************ 入力チェック処理終了 **************

        '------------------------------------------------------------------------
        '   画　面　初　期　表　示
        '------------------------------------------------------------------------

        Dim lrdlcfilename As String
        ' Physical folder of the application root; the report file name is appended directly to
        ' this string below.
        lrdlcfilename = System.Web.HttpContext.Current.Server.MapPath(Me.Request.ApplicationPath + "/")

        Dim db_odbc As New OdbcDbIf
        ' This empty DataSet is replaced by the one ExecuteSql3 returns.
        Dim ds As New DataSet("DataSet1")
        Dim rpds As New Microsoft.Reporting.WebForms.ReportDataSource

        'Select文字列の生成
        Dim sqlstr As String
        ' Built before connecting, so a failure in building the text never opens a connection.
        sqlstr = Sql_Select_Set()

        Try
            ' Opens the connection that ExecuteSql3 uses; the Finally block disconnects it
            ' whatever the outcome.
            db_odbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)     '# 2014/07/01

            '帳票取る時に移る
            ''DataTableに実行結果を格納
            ds = db_odbc.ExecuteSql3(sqlstr, -1)     '# 2014/07/01

            '帳票
            '帳票ファイルのパスを指定
            Me.ReportViewer1.Reset()
            ' The RDLC file must sit in the application root folder under this exact name.
            Me.ReportViewer1.LocalReport.ReportPath = lrdlcfilename + "GC0印61.rdlc"

            'rpdsにDatatableを設定
            rpds.Name = "DataSet1"
            ' Only the first table of the result is bound; the report sees each joined row as one
            ' record.
            rpds.Value = ds.Tables(0)

            'ReportDataSourceを追加
            Me.ReportViewer1.LocalReport.DataSources.Add(rpds)

            '-------------------------------------------------------------------------------------------------------
            Dim m_bytes As Byte()                       ' 出力ファイル
            ' These out-parameters receive the MIME type, encoding, extension, stream ids and
            ' warnings from Render; none is read afterwards.
            Dim m_mimetype As String = Nothing
            Dim m_encoding As String = Nothing
            Dim m_extension As String = Nothing
            Dim m_streamids As String() = Nothing
            Dim m_warnings As Microsoft.Reporting.WebForms.Warning() = Nothing

            ' Passing Nothing as device info renders the PDF with default page settings, returning
            ' the whole file as one byte array held in memory.
            m_bytes = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, m_mimetype, m_encoding, m_extension,
                                                      m_streamids, m_warnings)

            ' Set by hand because the MIME type returned by Render is not used.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(m_bytes)

            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch absorbs; the Finally block then disconnects.
            Response.End()
            db_odbc.Disconnect()
            ds.Dispose()
            rpds = Nothing


        Catch ex As System.Threading.ThreadAbortException
            ' Response.End()で飛んでくる例外をキャッチする
        Catch ex As Exception

            ' Sends the method name and exception text to the browser as an alert; nothing is
            ' rethrown, so the user sees the alert and no PDF.
            JMsgBox("Page_Load", ex.Message)

        Finally
            ' Runs after success, after the abort raised by Response.End, and after any other
            ' exception.
            db_odbc.Disconnect()
        End Try


    End Sub
    ''' <summary>
    ''' Builds the whole statement by appending to the function's own return variable. It joins five
    ''' monthly tables on prefecture, insurer and month, adds name, status, creator and era lookups,
    ''' and filters by the session's month, prefecture and insurer selection. Every column is
    ''' aliased with its table prefix so that like-named columns from different tables stay distinct
    ''' in the result.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""
        '-select----------------------------------------------------------------------------------------------------------
        Sql_Select_Set = "select "
        ' Key columns from tb1 come first; the numbered columns that follow are taken from each
        ' table in a fixed, non-sorted order.
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TUKI as tb1_TUKI"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C003 as tb1_G0C003"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C004 as tb1_G0C004"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C006 as tb1_G0C006"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C002 as tb1_G0C002"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C001 as tb1_G0C001"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C096 as tb1_G0C096"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C094 as tb1_G0C094"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C095 as tb1_G0C095"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C098 as tb1_G0C098"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C007 as tb1_G0C007"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C008 as tb1_G0C008"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C009 as tb1_G0C009"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C010 as tb1_G0C010"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C012 as tb1_G0C012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C013 as tb1_G0C013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C014 as tb1_G0C014"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C015 as tb1_G0C015"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C016 as tb1_G0C016"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C018 as tb1_G0C018"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C019 as tb1_G0C019"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C020 as tb1_G0C020"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C021 as tb1_G0C021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C022 as tb1_G0C022"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C024 as tb1_G0C024"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C099 as tb1_G0C099"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C100 as tb1_G0C100"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C101 as tb1_G0C101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C102 as tb1_G0C102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C104 as tb1_G0C104"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C025 as tb1_G0C025"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C026 as tb1_G0C026"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C027 as tb1_G0C027"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C028 as tb1_G0C028"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C030 as tb1_G0C030"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C181 as tb1_G0C181"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C182 as tb1_G0C182"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C183 as tb1_G0C183"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C184 as tb1_G0C184"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C186 as tb1_G0C186"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C144 as tb1_G0C144"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C145 as tb1_G0C145"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C146 as tb1_G0C146"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C147 as tb1_G0C147"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0C150 as tb1_G0C150"
        ' Message columns are selected only from tb1.
        Sql_Select_Set = Sql_Select_Set & ",tb1.MSG101 as tb1_MSG101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.MSG102 as tb1_MSG102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.MSG103 as tb1_MSG103"
        ' Columns from tb2 begin here, then tb3, tb4 and tb5, each group prefixed with its own
        ' alias.
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C189 as tb2_G0C189"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C190 as tb2_G0C190"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C192 as tb2_G0C192"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C188 as tb2_G0C188"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C187 as tb2_G0C187"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C201 as tb2_G0C201"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C199 as tb2_G0C199"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C200 as tb2_G0C200"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C203 as tb2_G0C203"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C216 as tb2_G0C216"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C217 as tb2_G0C217"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C218 as tb2_G0C218"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C219 as tb2_G0C219"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C221 as tb2_G0C221"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C228 as tb2_G0C228"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C229 as tb2_G0C229"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C230 as tb2_G0C230"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C231 as tb2_G0C231"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C233 as tb2_G0C233"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C234 as tb2_G0C234"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C235 as tb2_G0C235"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C236 as tb2_G0C236"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C237 as tb2_G0C237"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C239 as tb2_G0C239"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C193 as tb2_G0C193"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C194 as tb2_G0C194"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C195 as tb2_G0C195"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C196 as tb2_G0C196"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C198 as tb2_G0C198"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C222 as tb2_G0C222"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C223 as tb2_G0C223"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C224 as tb2_G0C224"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C225 as tb2_G0C225"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0C227 as tb2_G0C227"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C243 as tb3_G0C243"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C244 as tb3_G0C244"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C246 as tb3_G0C246"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C242 as tb3_G0C242"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C241 as tb3_G0C241"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C255 as tb3_G0C255"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C253 as tb3_G0C253"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C254 as tb3_G0C254"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C257 as tb3_G0C257"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C270 as tb3_G0C270"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C271 as tb3_G0C271"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C272 as tb3_G0C272"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C273 as tb3_G0C273"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C275 as tb3_G0C275"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C282 as tb3_G0C282"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C283 as tb3_G0C283"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C284 as tb3_G0C284"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C285 as tb3_G0C285"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C287 as tb3_G0C287"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C288 as tb3_G0C288"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C289 as tb3_G0C289"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C290 as tb3_G0C290"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C291 as tb3_G0C291"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C293 as tb3_G0C293"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C247 as tb3_G0C247"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C248 as tb3_G0C248"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C249 as tb3_G0C249"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C250 as tb3_G0C250"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C252 as tb3_G0C252"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C276 as tb3_G0C276"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C277 as tb3_G0C277"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C278 as tb3_G0C278"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C279 as tb3_G0C279"
        Sql_Select_Set = Sql_Select_Set & ",tb3.G0C281 as tb3_G0C281"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C297 as tb4_G0C297"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C298 as tb4_G0C298"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C300 as tb4_G0C300"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C296 as tb4_G0C296"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C295 as tb4_G0C295"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C309 as tb4_G0C309"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C307 as tb4_G0C307"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C308 as tb4_G0C308"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C311 as tb4_G0C311"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C324 as tb4_G0C324"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C325 as tb4_G0C325"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C326 as tb4_G0C326"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C327 as tb4_G0C327"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C329 as tb4_G0C329"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C336 as tb4_G0C336"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C337 as tb4_G0C337"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C338 as tb4_G0C338"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C339 as tb4_G0C339"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C341 as tb4_G0C341"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C342 as tb4_G0C342"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C343 as tb4_G0C343"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C344 as tb4_G0C344"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C345 as tb4_G0C345"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C347 as tb4_G0C347"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C301 as tb4_G0C301"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C302 as tb4_G0C302"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C303 as tb4_G0C303"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C304 as tb4_G0C304"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C306 as tb4_G0C306"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C330 as tb4_G0C330"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C331 as tb4_G0C331"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C332 as tb4_G0C332"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C333 as tb4_G0C333"
        Sql_Select_Set = Sql_Select_Set & ",tb4.G0C335 as tb4_G0C335"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C532 as tb5_G0C532"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C533 as tb5_G0C533"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C534 as tb5_G0C534"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C531 as tb5_G0C531"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C530 as tb5_G0C530"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C542 as tb5_G0C542"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C540 as tb5_G0C540"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C541 as tb5_G0C541"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C543 as tb5_G0C543"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C544 as tb5_G0C544"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C545 as tb5_G0C545"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C546 as tb5_G0C546"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C547 as tb5_G0C547"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C548 as tb5_G0C548"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C549 as tb5_G0C549"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C550 as tb5_G0C550"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C551 as tb5_G0C551"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C552 as tb5_G0C552"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C553 as tb5_G0C553"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C554 as tb5_G0C554"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C555 as tb5_G0C555"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C556 as tb5_G0C556"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C557 as tb5_G0C557"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C558 as tb5_G0C558"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C535 as tb5_G0C535"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C536 as tb5_G0C536"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C537 as tb5_G0C537"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C538 as tb5_G0C538"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C539 as tb5_G0C539"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C510 as tb5_G0C510"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C511 as tb5_G0C511"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C512 as tb5_G0C512"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C513 as tb5_G0C513"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C514 as tb5_G0C514"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C515 as tb5_G0C515"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C516 as tb5_G0C516"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C517 as tb5_G0C517"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C518 as tb5_G0C518"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C519 as tb5_G0C519"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C520 as tb5_G0C520"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C521 as tb5_G0C521"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C522 as tb5_G0C522"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C523 as tb5_G0C523"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C524 as tb5_G0C524"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C525 as tb5_G0C525"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C526 as tb5_G0C526"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C527 as tb5_G0C527"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C528 as tb5_G0C528"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C529 as tb5_G0C529"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C627 as tb5_G0C627"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C628 as tb5_G0C628"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C629 as tb5_G0C629"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C630 as tb5_G0C630"
        Sql_Select_Set = Sql_Select_Set & ",tb5.G0C631 as tb5_G0C631"

        ' Columns from left-joined lookup tables are NULL for any row whose lookup has no match.
        Sql_Select_Set = Sql_Select_Set & ", hm1.TNM as hm1_TNM"
        Sql_Select_Set = Sql_Select_Set & ", hm1.HNM as hm1_HNM"
        Sql_Select_Set = Sql_Select_Set & ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer number when it is above zero and the current one otherwise; a NULL
        ' oldhcd fails the test and falls to the current number. FM000 pads to three digits with
        ' no leading space, so oldhcd 0 with hcd 7 gives "007", and oldhcd 45 gives "045".
        Sql_Select_Set = Sql_Select_Set & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql_Select_Set = Sql_Select_Set & ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set = Sql_Select_Set & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Formats the check time as 24-hour text, for example 14:05:09.
        Sql_Select_Set = Sql_Select_Set & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql_Select_Set = Sql_Select_Set & ", sm1.NAME as sm1_NAME"
        ' Era name and start date for the fiscal-year date; gm2 below gives the same for the
        ' processing month.
        Sql_Select_Set = Sql_Select_Set & ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm2.SDATE as gm2_SDATE"

        '-from------------------------------------------------------------------------------------------------------------
        Sql_Select_Set = Sql_Select_Set & " from GETUC0 as tb1"
        ' Inner joins keep a tb1 row only when tb2 through tb5 each have a row with the same
        ' prefecture, insurer and month; a row missing from any of them drops that insurer from
        ' the report.
        Sql_Select_Set = Sql_Select_Set & " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        Sql_Select_Set = Sql_Select_Set & " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        Sql_Select_Set = Sql_Select_Set & " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        Sql_Select_Set = Sql_Select_Set & " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"

        ' Left joins keep the report row even when the insurer or prefecture master has no entry.
        Sql_Select_Set = Sql_Select_Set & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set = Sql_Select_Set & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column removes identical status rows, and only division 'G'
        ' is joined. If one key still has several differing status rows, each of them repeats the
        ' report row.
        Sql_Select_Set = Sql_Select_Set & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator entry with SCD 1 and division 'C' is joined for each insurer.
        Sql_Select_Set = Sql_Select_Set & " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='C'"
        ' Finds the era period whose start and end dates bracket the fiscal-year date. The dates
        ' are compared as yyyyMMdd text, which orders the same way as the dates because every part
        ' has fixed width.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same era lookup for the processing month; with no matching period the gm2 columns are
        ' NULL.
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        '-where-----------------------------------------------------------------------------------------------------------
        Sql_Select_Set = Sql_Select_Set & "  where tb1.TUKI =  '" & CType(gﾈﾝｹﾞﾂ, String) & "' "
        ' The prefecture number is inserted as a bare numeric literal.
        Sql_Select_Set = Sql_Select_Set & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' The inclusive range admits insurer numbers 1 to 887; the leading zeros in 001 do not
        ' change the numeric value.
        Sql_Select_Set = Sql_Select_Set & " and  tb1.HCD between 001 and 887 "
        ' With gikbn1 = 0 only the session insurer passes; with gikbn1 = 1 every insurer whose
        ' master row has SEL = 1 passes. The value is spliced in as a literal, so any other value
        ' makes both branches false and the query returns no rows.
        Sql_Select_Set = Sql_Select_Set & " and  (" &
                                            "( " & gikbn1.ToString() & " = 0 " &
                                            " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" &
                                            " or  ( " & gikbn1.ToString() & "= 1 " &
                                            " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        '-order by--------------------------------------------------------------------------------------------------------
        Sql_Select_Set = Sql_Select_Set & " order by tb1.tcd, tb1.hcd"

        ' The statement is terminated with a semicolon before being passed to ExecuteSql3.
        Sql_Select_Set = Sql_Select_Set & ";"
    End Function

    ''' <summary>
    ''' Writes an alert script into the response showing a heading line and a message line.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim sb As String
        'エラーメッセージに改行と引用符があるとエラーになるから排除
        pMsg2 = pMsg2.Replace(Chr(13), "").Replace(Chr(10), "")
        ' Removes single quotes, because the message is placed inside a single-quoted JavaScript
        ' string; for example "can't connect" becomes "cant connect".
        pMsg2 = pMsg2.Replace(Chr(39), "")
        ' Double quotes are removed along with single quotes, while carriage returns and line
        ' feeds were already dropped so the literal stays on one line.
        pMsg2 = pMsg2.Replace(Chr(34), "")
        ' The alert runs when the browser parses this script block in the response.
        sb = "<script language=javascript>"
        ' The "\n" here is a backslash and an n in the VB text, which JavaScript turns into a line
        ' break between the two messages.
        sb = sb + "alert('" & pMsg1 & "\n" & pMsg2 & "');"
        sb = sb + "</script>"
        ' Appended to whatever the response already holds.
        Response.Write(sb)
    End Sub

End Class
