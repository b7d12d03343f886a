' Renders a PDF report for one fiscal year, prefecture and insurer, using the parameters the
' previous screen left in the session. Page_Load copies the session parameter struct into page
' fields, and Sql_Select_Set then reads those fields to build one SELECT over JISY08K7 with its
' lookup tables. Page_Load runs the query over ODBC and binds the first result table to the local
' report J070411印.rdlc as DataSet1. It then streams the rendered PDF bytes back as the response.
' Because Sql_Select_Set reads the fields rather than taking arguments, it must only run after
' they are assigned.
Option Explicit On

Imports System.Web
Imports Microsoft.Reporting.WebForms

Public Class J070411印
    Inherits System.Web.UI.Page

    Dim guserid As String
    ''' <summary>
    ''' Prefecture and insurer codes; both are printed unquoted into the WHERE clause, and the
    ''' insurer code also picks the month offset for stuki.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ drives the gm2 era join and the stuki date; gﾈﾝﾄﾞ drives the year filter, the Wareki
    ''' columns and the gm1 era join.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer         '抽出区分（東京都）
    Dim gmenu As String
    Dim gikbn1 As Integer       '保険者区分１（国保組合）
    Dim gikbn2 As Integer       '保険者区分２（後期）
    Dim gikbn3 As Integer       '保険者区分３（協会）
    Dim gskbn1 As String        '選択区分(パラメータ）
    Dim gskbn2 As String        '選択区分
    Dim gskbn3 As String        '選択区分
    Dim gchkkey As String
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Used only for GetWareki, which turns dates into the era-year strings embedded as literal
    ''' columns.
    ''' </summary>
    Dim cm As New ClsCommon                 'new 20241224 コモンクラスインスタンス
    ''' <summary>
    ''' Filled from Session("Param") on every load and only read afterwards.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct        'new 20241224 外部パラメータ構造体

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim s_MapPath As String
        Dim strSQL As String

        'セッションがタイムアウトの時はログインページに飛ばす
        If Session("Param") Is Nothing Then             'new 20241224
            ' Response.Redirect(url) ends the response by throwing ThreadAbortException, so
            ' nothing below runs when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        '画面より受け取り
        guserid = pm.guserid
        ' These copies must happen before Sql_Select_Set is called, since it reads the fields and
        ' not pm.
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
        'チェックキー設定
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'WEBサーバー情報取得
        s_MapPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' ExecuteSql3 returns a new DataSet, which replaces the one created here.
        Dim cnDB As New OdbcDbIf
        Dim dsData As New DataSet("DataSet1")
        Dim rptDS As New ReportDataSource

        ' The SQL is built outside the Try, so an exception from GetWareki or the date arithmetic
        ' is not turned into an alert.
        strSQL = Sql_Select_Set()

        Try
            ' Disconnect in the Finally block runs whether the connect, the query or the rendering
            ' fails.
            cnDB.Connect("kokuho", "kokuho", "kokuho", -1)
            dsData = cnDB.ExecuteSql3(strSQL, -1)

            ' Reset clears any earlier report definition and data sources, so the Add below leaves
            ' exactly one source named DataSet1.
            ReportViewer1.Reset()
            ' The .rdlc file is loaded from the application root folder resolved through MapPath.
            ReportViewer1.LocalReport.ReportPath = s_MapPath & "J070411印.rdlc"

            ' This name must match the dataset name inside the .rdlc, or rendering fails for lack
            ' of data; only Tables(0) of the result is used.
            rptDS.Name = "DataSet1"
            rptDS.Value = dsData.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rptDS)

            ' Passing Nothing for the device info and out parameters renders with default PDF
            ' settings and discards the mime type, encoding, extension, streams and warnings.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End throws ThreadAbortException, which the first Catch swallows, so the two
            ' cleanup lines after it are not reached on success.
            Response.End()
            dsData.Dispose()
            rptDS = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure is reported to the browser as a script alert naming the method and
            ' the exception message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            cnDB.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT statement whose columns are aliased with a table prefix (tb1_, hm1_,
    ''' jm1_, gm1_ and so on) so the report can tell same-named columns apart. Besides table data,
    ''' it adds computed literal columns for era strings, a start date and form titles, all derived
    ''' from the page fields.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String
        Dim s_date As Date

        strSQL = ""

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0029 as tb1_J0029"
        strSQL = strSQL & ",tb1.J0025 as tb1_J0025"
        strSQL = strSQL & ",tb1.J0026 as tb1_J0026"
        strSQL = strSQL & ",tb1.J0027 as tb1_J0027"
        strSQL = strSQL & ",tb1.J0028 as tb1_J0028"
        strSQL = strSQL & ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL & ",tb1.J0039 as tb1_J0039"
        strSQL = strSQL & ",tb1.J0035 as tb1_J0035"
        strSQL = strSQL & ",tb1.J0036 as tb1_J0036"
        strSQL = strSQL & ",tb1.J0037 as tb1_J0037"
        strSQL = strSQL & ",tb1.J0038 as tb1_J0038"
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0043 as tb1_J0043"
        strSQL = strSQL & ",tb1.J0049 as tb1_J0049"
        strSQL = strSQL & ",tb1.J0045 as tb1_J0045"
        strSQL = strSQL & ",tb1.J0046 as tb1_J0046"
        strSQL = strSQL & ",tb1.J0047 as tb1_J0047"
        strSQL = strSQL & ",tb1.J0048 as tb1_J0048"
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL & ",tb1.J0059 as tb1_J0059"
        strSQL = strSQL & ",tb1.J0055 as tb1_J0055"
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL & ",tb1.J0057 as tb1_J0057"
        strSQL = strSQL & ",tb1.J0058 as tb1_J0058"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0075 as tb1_J0075"
        strSQL = strSQL & ",tb1.J0076 as tb1_J0076"
        strSQL = strSQL & ",tb1.J0078 as tb1_J0078"
        strSQL = strSQL & ",tb1.J0079 as tb1_J0079"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL & ",tb1.J0085 as tb1_J0085"
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL & ",tb1.J0088 as tb1_J0088"
        strSQL = strSQL & ",tb1.J0089 as tb1_J0089"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL & ",tb1.J0095 as tb1_J0095"
        strSQL = strSQL & ",tb1.J0096 as tb1_J0096"
        strSQL = strSQL & ",tb1.J0098 as tb1_J0098"
        strSQL = strSQL & ",tb1.J0099 as tb1_J0099"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL & ",tb1.J0105 as tb1_J0105"
        strSQL = strSQL & ",tb1.J0106 as tb1_J0106"
        strSQL = strSQL & ",tb1.J0108 as tb1_J0108"
        strSQL = strSQL & ",tb1.J0109 as tb1_J0109"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL & ",tb1.J0116 as tb1_J0116"
        strSQL = strSQL & ",tb1.J0118 as tb1_J0118"
        strSQL = strSQL & ",tb1.J0119 as tb1_J0119"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL & ",tb1.J0139 as tb1_J0139"
        strSQL = strSQL & ",tb1.J0135 as tb1_J0135"
        strSQL = strSQL & ",tb1.J0136 as tb1_J0136"
        strSQL = strSQL & ",tb1.J0137 as tb1_J0137"
        strSQL = strSQL & ",tb1.J0138 as tb1_J0138"
        strSQL = strSQL & ",tb1.J0141 as tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL & ",tb1.J0143 as tb1_J0143"
        strSQL = strSQL & ",tb1.J0149 as tb1_J0149"
        strSQL = strSQL & ",tb1.J0145 as tb1_J0145"
        strSQL = strSQL & ",tb1.J0146 as tb1_J0146"
        strSQL = strSQL & ",tb1.J0147 as tb1_J0147"
        strSQL = strSQL & ",tb1.J0148 as tb1_J0148"
        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0163 as tb1_J0163"
        strSQL = strSQL & ",tb1.J0165 as tb1_J0165"
        strSQL = strSQL & ",tb1.J0166 as tb1_J0166"
        strSQL = strSQL & ",tb1.J0167 as tb1_J0167"
        strSQL = strSQL & ",tb1.J0168 as tb1_J0168"
        strSQL = strSQL & ",tb1.J0169 as tb1_J0169"
        strSQL = strSQL & ",tb1.J0171 as tb1_J0171"
        strSQL = strSQL & ",tb1.J0172 as tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 as tb1_J0173"
        strSQL = strSQL & ",tb1.J0175 as tb1_J0175"
        strSQL = strSQL & ",tb1.J0176 as tb1_J0176"
        strSQL = strSQL & ",tb1.J0177 as tb1_J0177"
        strSQL = strSQL & ",tb1.J0178 as tb1_J0178"
        strSQL = strSQL & ",tb1.J0179 as tb1_J0179"
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0191 as tb1_J0191"
        strSQL = strSQL & ",tb1.J0192 as tb1_J0192"
        strSQL = strSQL & ",tb1.J0193 as tb1_J0193"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL & ",tb1.J0123 as tb1_J0123"

        ' HNAME takes the insurer name through a correlated subquery; it yields NULL when no
        ' master row exists, like hm1_HNM from the left join below.
        strSQL = strSQL & ",(select HNM from 保険者マスタ where " & _
                          " TCD=tb1.TCD " & _
                          " and  HCD=tb1.HCD) as HNAME"           'new 20241224

        '改元対応
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1–Wareki5 and Wareki01–Wareki05 carry the era-year text for one to five years
        ' after and before gﾈﾝﾄﾞ, with spaces removed, as quoted string constants that are the
        ' same on every row.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when one is set, else the current one, always three digits;
        ' for example oldhcd 45 gives '045', and oldhcd 0 with hcd 312 gives '312'.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the era rows whose SDATE–EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' s_date respectively; see the joins further down.
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"

        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"

        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        ' Insurer codes 0, 1–299 and 999 go back three months, others two. For example, gﾈﾝｹﾞﾂ of
        ' 2024-06-01 gives 2024-03-01 for insurer 150 and 2024-04-01 for insurer 400.
        s_date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                     DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is written with the implicit Date-to-String conversion of the current culture, not
        ' the yyyyMMdd format used in the era joins.
        strSQL = strSQL & ",'" & s_date & "' as stuki"

        '経過処置 追加
        Select Case gskbn1

            ' Each form code in gskbn1 maps to a fixed form title and target-year caption; the
            ' same code also filters tb1.KBN, so the title always matches the rows selected.
            Case "7411"
                strSQL = strSQL & ",'様式第７－４（その１－１）' as 様式名"
                strSQL = strSQL & ",'（国保組合従来分（平成27年度以前分再掲）/未就学児分）' as 対象年度"

            Case "7412"
                strSQL = strSQL & ",'様式第７－４（その１－２）' as 様式名"
                strSQL = strSQL & ",'（国保組合従来分（平成28年度分再掲）/未就学児分）' as 対象年度"

            Case "7413"
                strSQL = strSQL & ",'様式第７－４（その１－３）' as 様式名"
                strSQL = strSQL & ",'（国保組合従来分（平成29年度分再掲）/未就学児分）' as 対象年度"

            Case "7414"
                strSQL = strSQL & ",'様式第７－４（その１－４）' as 様式名"
                strSQL = strSQL & ",'（国保組合従来分（平成30年度分再掲）/未就学児分）' as 対象年度"

            Case "7415"
                strSQL = strSQL & ",'様式第７－４（その１－５）' as 様式名"
                strSQL = strSQL & ",'（国保組合従来分（令和１年度分再掲）/未就学児分）' as 対象年度"

            Case "7416"
                strSQL = strSQL & ",'様式第７－４（その１－６）' as 様式名"
                strSQL = strSQL & ",'（国保組合従来分（令和２年度分再掲）/未就学児分）' as 対象年度"

            Case "7417"
                strSQL = strSQL & ",'様式第７－４（その１－７）' as 様式名"
                strSQL = strSQL & ",'（国保組合従来分（令和３年度分再掲）/未就学児分）' as 対象年度"

            Case "7418"
                strSQL = strSQL & ",'様式第７－４（その１－８）' as 様式名"
                strSQL = strSQL & ",'（国保組合従来分（令和４年度分再掲）/未就学児分）' as 対象年度"

            Case "7419"
                strSQL = strSQL & ",'様式第７－４（その１－９）' as 様式名"
                strSQL = strSQL & ",'（国保組合従来分（令和５年度分再掲）/未就学児分）' as 対象年度"

            Case "741A"
                strSQL = strSQL & ",'様式第７－４（その１－１０）' as 様式名"
                strSQL = strSQL & ",'（国保組合従来分（令和６年度分再掲）/未就学児分）' as 対象年度"

            ' Unknown codes still produce both columns as empty strings, so the report's field
            ' list stays the same.
            Case Else
                strSQL = strSQL & ",'' as 様式名"
                strSQL = strSQL & ",'' as 対象年度"

        End Select

        strSQL = strSQL & " from JISY08K7 as tb1"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical status rows so a single tb1 row is
        ' not repeated for each duplicate. Rows that differ in any of these columns still each
        ' match and still multiply the tb1 row.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F" & _
                                      " group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間)" & _
                          " as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD" & _
                          " and jm1.HCD=tb1.HCD and jm1.DIV='J'"      'new 20241224（複数レコード抽出対策）
        ' The era bounds are compared with yyyyMMdd text, so the match relies on SDATE and EDATE
        ' being stored in the same eight-digit form.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & s_date.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & s_date.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0 only the chosen insurer matches. With gikbn1 = 1 every insurer whose
        ' master SEL is 1 matches, whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is. Any other gikbn1 value matches
        ' nothing. Rows outside HCD 300–887 are always excluded, and quotes in gskbn1 are doubled
        ' before it is embedded.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                          " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & _
                          " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" & _
                          " or ( (select SEL from 保険者マスタ where " & _
                          " TCD = tb1.TCD " & _
                          " and  HCD = tb1.HCD) " & _
                          " = 1  and   " & gikbn1.ToString & "= 1))  " & _
                          " and  tb1.HCD between 300 and 887 " & _
                          " and  tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'" 'new 20241224

        ' Rows reach the report ordered by insurer code.
        strSQL = strSQL & " order by tb1.hcd"
        strSQL = strSQL & ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' Writes an inline script that shows the two texts in one alert; JavaScriptStringEncode
    ''' escapes quotes and control characters so the messages stay inside the string literal, and
    ''' the literal \n puts the second text on a new line.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strScript As String
        strScript = "<script language=javascript>"
        strScript += "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript += "<" & "/script>"
        Response.Write(strScript)
    End Sub

End Class
