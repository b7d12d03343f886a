' Renders one form sheet as a PDF for the prefecture, insurer and year held in the session's
' parameter structure. Page_Load copies that structure into the page fields. Sql_Select_Set reads
' those fields to build one SELECT statement. Page_Load then runs the statement over ODBC, binds
' the first result table to a local report file and streams the rendered bytes as the response.
' The fields must be filled before Sql_Select_Set is called, because the statement is built only
' from them. Any exception other than the thread abort raised by ending the response is shown
' through JMsgBox as a browser alert.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient

Public Class J070211印
    Inherits System.Web.UI.Page

    Private guserid As String '        'ログインユーザーＩＤ
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer  '都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer '保険者番号
    Private gﾈﾝｹﾞﾂ As Date  '年次
    Private gﾈﾝﾄﾞ As Date     '年度
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' Insurer selection switch read in the WHERE clause: 0 selects only the row whose HCD equals
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 selects every insurer whose master SEL is 1.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    ''' <summary>
    ''' Form code: it chooses the 様式名 and 対象年度 literal columns and also filters tb1.KBN.
    ''' </summary>
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String
    ''' <summary>
    ''' Used here only for GetWareki when building the literal columns of the statement.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' Default instance; Page_Load replaces it with the session copy before any field is read.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'パラメータークラスから値の取得
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response by throwing
            ' ThreadAbortException, so the field copies below are not reached when the session
            ' value is missing.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' Later code reads these page fields rather than pm, so they must be set before
        ' Sql_Select_Set is called.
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
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        ' アプリケーションのディレクトリを取得
        Dim rptPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim oDbAccess As New OdbcDbIf
        Dim oDset As System.Data.DataSet = New DataSet("DataSet1")               '取得レコードセット(DBレイアウト)
        Dim oDsrc As ReportDataSource = New ReportDataSource
        ' The statement is built before the Try block, so an exception raised while building it is
        ' not handled by the Catch clauses below.
        Dim sSql As String

        '-------------------------------
        '抽出用ＳＱＬ文を取得
        '-------------------------------
        sSql = Sql_Select_Set()

        ' Response.End throws ThreadAbortException on success; the first Catch swallows it so a
        ' finished PDF is not reported as an error, and Finally still disconnects in every case.
        Try

            'DB接続
            oDbAccess.Connect("kokuho", "kokuho", "kokuho", -1)
            'データーセット取得
            oDset = oDbAccess.ExecuteSql3(sSql, -1)


            'オブジェクト設定
            'レポートビューア
            ReportViewer1.Reset()
            ' Reset clears any earlier report definition and data sources, so the path and the
            ' single data source set here are the only ones in use.
            ReportViewer1.LocalReport.ReportPath = rptPath & "J070211印.rdlc"      'レポートのパスを設定

            'レポートデータソース
            oDsrc.Name = "DataSet1"
            ' Only the first table of the result set is bound. The name "DataSet1" must match the
            ' dataset name declared in the .rdlc, or rendering fails.
            oDsrc.Value = oDset.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(oDsrc)

            '出力
            Dim mimeType As String
            Dim encoding As String
            Dim extension As String
            Dim streamids As String()
            Dim warnings As Warning()
            ' Passing Nothing as device info renders with the PDF defaults; the whole document
            ' comes back as one byte array, and the out parameters are not used afterwards.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF",
                                                                   Nothing,
                                                                   mimeType,
                                                                   encoding,
                                                                   extension,
                                                                   streamids,
                                                                   warnings)

            '' 自分の環境で上記のmimeTypeを取得したらapplication/pdfが返ってきたので、下記のように書いてます
            Response.ContentType = "Application/pdf"
            ' The bytes go straight into the response body, and Response.End follows so that no
            ' page markup is appended after the PDF.
            Response.BinaryWrite(bytes)
            ''↑を記述した下にResponse.End()を記入しないと何も出力されない

            Response.End()


            oDset.Dispose()

            oDsrc = Nothing

        Catch ex_thr As System.Threading.ThreadAbortException
        Catch ex As Exception
            Dim strMessage As String

            strMessage = ex.Message
            ' The alert shows "Page_Load" on its first line and the exception text on its second.
            Call JMsgBox("Page_Load", strMessage)
        Finally
            'クローズ処理
            oDbAccess.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the complete statement from the page fields: tb1 columns, master names, literal label
    ''' columns, and period-dependent GENGO joins.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim Sql As String
        Dim s As Date

        Sql = ""
        Sql = "select "
        ' The tb1_ aliases become the column names of the result table that is bound to the
        ' report.
        Sql = Sql & " tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.HCD as tb1_HCD"
        Sql = Sql & ",tb1.J0011 as tb1_J0011"
        Sql = Sql & ",tb1.J0012 as tb1_J0012"
        Sql = Sql & ",tb1.J0013 as tb1_J0013"
        Sql = Sql & ",tb1.J0015 as tb1_J0015"
        Sql = Sql & ",tb1.J0016 as tb1_J0016"
        Sql = Sql & ",tb1.J0017 as tb1_J0017"
        Sql = Sql & ",tb1.J0018 as tb1_J0018"
        Sql = Sql & ",tb1.J0019 as tb1_J0019"
        Sql = Sql & ",tb1.J0021 as tb1_J0021"
        Sql = Sql & ",tb1.J0022 as tb1_J0022"
        Sql = Sql & ",tb1.J0023 as tb1_J0023"
        Sql = Sql & ",tb1.J0029 as tb1_J0029"
        Sql = Sql & ",tb1.J0025 as tb1_J0025"
        Sql = Sql & ",tb1.J0026 as tb1_J0026"
        Sql = Sql & ",tb1.J0027 as tb1_J0027"
        Sql = Sql & ",tb1.J0028 as tb1_J0028"
        Sql = Sql & ",tb1.J0031 as tb1_J0031"
        Sql = Sql & ",tb1.J0032 as tb1_J0032"
        Sql = Sql & ",tb1.J0033 as tb1_J0033"
        Sql = Sql & ",tb1.J0039 as tb1_J0039"
        Sql = Sql & ",tb1.J0035 as tb1_J0035"
        Sql = Sql & ",tb1.J0036 as tb1_J0036"
        Sql = Sql & ",tb1.J0037 as tb1_J0037"
        Sql = Sql & ",tb1.J0038 as tb1_J0038"
        Sql = Sql & ",tb1.J0041 as tb1_J0041"
        Sql = Sql & ",tb1.J0042 as tb1_J0042"
        Sql = Sql & ",tb1.J0043 as tb1_J0043"
        Sql = Sql & ",tb1.J0049 as tb1_J0049"
        Sql = Sql & ",tb1.J0045 as tb1_J0045"
        Sql = Sql & ",tb1.J0046 as tb1_J0046"
        Sql = Sql & ",tb1.J0047 as tb1_J0047"
        Sql = Sql & ",tb1.J0048 as tb1_J0048"
        Sql = Sql & ",tb1.J0051 as tb1_J0051"
        Sql = Sql & ",tb1.J0052 as tb1_J0052"
        Sql = Sql & ",tb1.J0053 as tb1_J0053"
        Sql = Sql & ",tb1.J0059 as tb1_J0059"
        Sql = Sql & ",tb1.J0055 as tb1_J0055"
        Sql = Sql & ",tb1.J0056 as tb1_J0056"
        Sql = Sql & ",tb1.J0057 as tb1_J0057"
        Sql = Sql & ",tb1.J0058 as tb1_J0058"
        Sql = Sql & ",tb1.J0061 as tb1_J0061"
        Sql = Sql & ",tb1.J0062 as tb1_J0062"
        Sql = Sql & ",tb1.J0071 as tb1_J0071"
        Sql = Sql & ",tb1.J0072 as tb1_J0072"
        Sql = Sql & ",tb1.J0073 as tb1_J0073"
        Sql = Sql & ",tb1.J0075 as tb1_J0075"
        Sql = Sql & ",tb1.J0076 as tb1_J0076"
        Sql = Sql & ",tb1.J0078 as tb1_J0078"
        Sql = Sql & ",tb1.J0079 as tb1_J0079"
        Sql = Sql & ",tb1.J0081 as tb1_J0081"
        Sql = Sql & ",tb1.J0082 as tb1_J0082"
        Sql = Sql & ",tb1.J0083 as tb1_J0083"
        Sql = Sql & ",tb1.J0085 as tb1_J0085"
        Sql = Sql & ",tb1.J0086 as tb1_J0086"
        Sql = Sql & ",tb1.J0088 as tb1_J0088"
        Sql = Sql & ",tb1.J0089 as tb1_J0089"
        Sql = Sql & ",tb1.J0091 as tb1_J0091"
        Sql = Sql & ",tb1.J0092 as tb1_J0092"
        Sql = Sql & ",tb1.J0093 as tb1_J0093"
        Sql = Sql & ",tb1.J0095 as tb1_J0095"
        Sql = Sql & ",tb1.J0096 as tb1_J0096"
        Sql = Sql & ",tb1.J0098 as tb1_J0098"
        Sql = Sql & ",tb1.J0099 as tb1_J0099"
        Sql = Sql & ",tb1.J0101 as tb1_J0101"
        Sql = Sql & ",tb1.J0102 as tb1_J0102"
        Sql = Sql & ",tb1.J0103 as tb1_J0103"
        Sql = Sql & ",tb1.J0105 as tb1_J0105"
        Sql = Sql & ",tb1.J0106 as tb1_J0106"
        Sql = Sql & ",tb1.J0108 as tb1_J0108"
        Sql = Sql & ",tb1.J0109 as tb1_J0109"
        Sql = Sql & ",tb1.J0111 as tb1_J0111"
        Sql = Sql & ",tb1.J0112 as tb1_J0112"
        Sql = Sql & ",tb1.J0113 as tb1_J0113"
        Sql = Sql & ",tb1.J0115 as tb1_J0115"
        Sql = Sql & ",tb1.J0116 as tb1_J0116"
        Sql = Sql & ",tb1.J0118 as tb1_J0118"
        Sql = Sql & ",tb1.J0119 as tb1_J0119"
        Sql = Sql & ",tb1.J0121 as tb1_J0121"
        Sql = Sql & ",tb1.J0122 as tb1_J0122"

        Sql = Sql & ",tb1.J0131 as tb1_J0131"
        Sql = Sql & ",tb1.J0132 as tb1_J0132"
        Sql = Sql & ",tb1.J0133 as tb1_J0133"
        Sql = Sql & ",tb1.J0139 as tb1_J0139"
        Sql = Sql & ",tb1.J0135 as tb1_J0135"
        Sql = Sql & ",tb1.J0136 as tb1_J0136"
        Sql = Sql & ",tb1.J0137 as tb1_J0137"
        Sql = Sql & ",tb1.J0138 as tb1_J0138"
        Sql = Sql & ",tb1.J0141 as tb1_J0141"
        Sql = Sql & ",tb1.J0142 as tb1_J0142"
        Sql = Sql & ",tb1.J0143 as tb1_J0143"
        Sql = Sql & ",tb1.J0149 as tb1_J0149"
        Sql = Sql & ",tb1.J0145 as tb1_J0145"
        Sql = Sql & ",tb1.J0146 as tb1_J0146"
        Sql = Sql & ",tb1.J0147 as tb1_J0147"
        Sql = Sql & ",tb1.J0148 as tb1_J0148"
        Sql = Sql & ",tb1.J0151 as tb1_J0151"
        Sql = Sql & ",tb1.J0152 as tb1_J0152"

        Sql = Sql & ",tb1.J0161 as tb1_J0161"
        Sql = Sql & ",tb1.J0162 as tb1_J0162"
        Sql = Sql & ",tb1.J0163 as tb1_J0163"
        Sql = Sql & ",tb1.J0165 as tb1_J0165"
        Sql = Sql & ",tb1.J0166 as tb1_J0166"
        Sql = Sql & ",tb1.J0167 as tb1_J0167"
        Sql = Sql & ",tb1.J0168 as tb1_J0168"
        Sql = Sql & ",tb1.J0169 as tb1_J0169"
        Sql = Sql & ",tb1.J0171 as tb1_J0171"
        Sql = Sql & ",tb1.J0172 as tb1_J0172"
        Sql = Sql & ",tb1.J0173 as tb1_J0173"
        Sql = Sql & ",tb1.J0175 as tb1_J0175"
        Sql = Sql & ",tb1.J0176 as tb1_J0176"
        Sql = Sql & ",tb1.J0177 as tb1_J0177"
        Sql = Sql & ",tb1.J0178 as tb1_J0178"
        Sql = Sql & ",tb1.J0179 as tb1_J0179"
        Sql = Sql & ",tb1.J0181 as tb1_J0181"
        Sql = Sql & ",tb1.J0182 as tb1_J0182"

        Sql = Sql & ",tb1.J0191 as tb1_J0191"
        Sql = Sql & ",tb1.J0192 as tb1_J0192"
        Sql = Sql & ",tb1.J0193 as tb1_J0193"

        Sql = Sql & ",tb1.J0001 as tb1_J0001"
        Sql = Sql & ",tb1.J0063 as tb1_J0063"
        Sql = Sql & ",tb1.J0123 as tb1_J0123"

        ' Scalar subquery: it gives null when no master row matches, and it is an SQL error if
        ' more than one row matches TCD and HCD.
        Sql = Sql & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"


        ' Each GetWareki result is inserted as a quoted literal with spaces removed, so every row
        ' carries the same value.
        Sql = Sql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki" & ""

        ' DateAdd with "yyyy" shifts gﾈﾝﾄﾞ by whole years; Wareki1 to Wareki5 are the following
        ' five years.
        Sql = Sql & ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        Sql = Sql & ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"
        Sql = Sql & ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"
        Sql = Sql & ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"
        Sql = Sql & ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"

        ' Wareki01 to Wareki05 are the five years before gﾈﾝﾄﾞ.
        Sql = Sql & ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        Sql = Sql & ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        Sql = Sql & ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"
        Sql = Sql & ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"
        Sql = Sql & ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"

        Sql = Sql & ", hm1.TNM as hm1_TNM"                        '保険者マスタ.都道府県名
        Sql = Sql & ", hm1.HNM as hm1_HNM"                        '保険者マスタ.保険者名
        Sql = Sql & ", tm1.TNM as tm1_TNM"                        '都道府県ﾏｽﾀ.都道府県名
        ' Prefers oldhcd when it is positive and zero-pads to three digits: oldhcd 12 gives '012',
        ' while oldhcd 0 with hcd 305 gives '305'.
        Sql = Sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql = Sql & ", jm1.印刷F as jm1_印刷F"                  '状況F.印刷F

        Sql = Sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"                  '状況F.ﾁｪｯｸ日付
        ' Only the time of day is kept, formatted on a 24-hour clock.
        Sql = Sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql = Sql & ", gm1.GENGO as gm1_GENGO"                    '元号.元号
        Sql = Sql & ", gm1.SDATE as gm1_SDATE"                    '元号.開始年月日

        Sql = Sql & ", gm2.GENGO as gm2_GENGO"                    '元号.元号
        Sql = Sql & ", gm2.SDATE as gm2_SDATE"                    '元号.開始年月日

        Sql = Sql & ", gm3.GENGO as gm3_GENGO"                    '元号.元号
        Sql = Sql & ", gm3.SDATE as gm3_SDATE"                    '元号.開始年月日

        ' And binds tighter than Or, so the test is (1 to 299) or 0 or 999. Those numbers move
        ' gﾈﾝｹﾞﾂ back three months, and all others move it back two. For example, month 4 becomes
        ' month 1 for insurer 100 and month 2 for insurer 305.
        s = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki uses the default Date-to-String conversion, unlike the gm3 join below, which
        ' formats s as yyyyMMdd.
        Sql = Sql & ",'" & s & "' as stuki"

        '------------------------------
        ' 様式名の編集
        '------------------------------
        Select Case gskbn1              ' case は 数字である必要は無い
            ' Codes 7211 to 7219 and 721A each add a fixed pair of label literals, and the pair
            ' differs only in the sub-number and the year shown.
            Case "7211"
                Sql = Sql & ",'様式第７－２（その１－１）' as 様式名"
                Sql = Sql & ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7212"
                Sql = Sql & ",'様式第７－２（その１－２）' as 様式名"
                Sql = Sql & ",'（国保組合従来分（平成28年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7213"
                Sql = Sql & ",'様式第７－２（その１－３）' as 様式名"
                Sql = Sql & ",'（国保組合従来分（平成29年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7214"
                Sql = Sql & ",'様式第７－２（その１－４）' as 様式名"
                Sql = Sql & ",'（国保組合従来分（平成30年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7215"
                Sql = Sql & ",'様式第７－２（その１－５）' as 様式名"
                Sql = Sql & ",'（国保組合従来分（令和１年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "7216"
                Sql = Sql & ",'様式第７－２（その１－６）' as 様式名"
                Sql = Sql & ",'（国保組合従来分（令和２年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7217"
                Sql = Sql & ",'様式第７－２（その１－７）' as 様式名"
                Sql = Sql & ",'（国保組合従来分（令和３年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7218"
                Sql = Sql & ",'様式第７－２（その１－８）' as 様式名"
                Sql = Sql & ",'（国保組合従来分（令和４年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7219"
                Sql = Sql & ",'様式第７－２（その１－９）' as 様式名"
                Sql = Sql & ",'（国保組合従来分（令和５年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            Case "721A"
                Sql = Sql & ",'様式第７－２（その１－１０）' as 様式名"
                Sql = Sql & ",'（国保組合従来分（令和６年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"

            ' Unknown codes still add both columns as empty strings, so the result keeps the same
            ' column set.
            Case Else
                Sql = Sql & ",'' as 様式名"
                Sql = Sql & ",'' as 対象年度"

        End Select

        Sql = Sql & " from JISY08K7 as tb1"
        ' The joins are left joins, so a tb1 row with no master match is still returned with null
        ' master columns.
        Sql = Sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"            '保険者マスタ
        Sql = Sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"                        '都道府県ﾏｽﾀ

        ' Grouping by every selected column collapses identical 状況F rows. A key that has several
        ' distinct rows still repeats the matching tb1 row once per distinct row.
        Sql = Sql & " left join (select " +
                               "NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F " +
                               "group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間" +
                               ") as jm1 on"

        ' Only status rows with DIV 'J' are joined.
        Sql = Sql & " jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' gm1 is the GENGO row whose SDATE to EDATE range covers gﾈﾝﾄﾞ, gm2 covers gﾈﾝｹﾞﾂ, and gm3
        ' covers s, each compared as a yyyyMMdd literal. If no row covers the date, its columns
        ' are null.
        Sql = Sql & " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        Sql = Sql & " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        Sql = Sql & " left join GENGO as gm3 on gm3.SDATE <= '" + s.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + s.ToString("yyyyMMdd") + "'"
        ' NENDO is compared with CStr of the date, which uses the default Date-to-String
        ' conversion.
        Sql = Sql & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  "
        ' With gikbn1 = 0 only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ passes, and with gikbn1 = 1 every insurer whose
        ' SEL is 1 passes. Any other gikbn1 value matches no row.
        Sql = Sql & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " + gikbn1.ToString + " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  "
        ' Rows are also limited to HCD 300 through 887 inclusive. With gikbn1 = 0 and insurer 100
        ' the result is therefore empty. Single quotes in gskbn1 are doubled before it is placed
        ' in the literal.
        Sql = Sql & "tb1.HCD between 300 and 887  and  tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        ' Rows come back in HCD order, which is the row order the report receives.
        Sql = Sql & " order by tb1.hcd"
        Sql = Sql & ";"

        Return Sql

    End Function
    ' ﾒｯｾｰｼﾞﾎﾞｯｸｽをｸﾗｲｱﾝﾄｻｲﾄ表示する関数(ﾎﾞﾀﾝ付で画面遷移可能)
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strMsg As String
        strMsg = "<script language=javascript>"
        ' Both parts are escaped with JavaScriptStringEncode so that quotes or line breaks in a
        ' message cannot end the string literal. The \n between them becomes a line break inside
        ' the alert.
        strMsg = strMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg = strMsg & "</script>"
        ' The script is appended to whatever the response already holds, so it runs when the
        ' browser reaches it.
        Response.Write(strMsg)
    End Sub
End Class
