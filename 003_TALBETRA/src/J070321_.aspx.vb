' Serves one report as a PDF. On load it copies the session parameter structure into page fields,
' then builds one SELECT over JISY08K7 joined to the insurer, prefecture, status and era tables.
' It runs that query through the ODBC wrapper, binds the first result table to a local RDLC
' report, and writes the rendered bytes straight to the response. Sql_Select_Set reads the page
' fields, so it may only be called after Page_Load has copied them. Errors are shown in the
' browser as an alert through JMsgBox, and the Finally block closes the connection whether the
' render succeeds or fails.
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Threading


Public Class J070321印
    Inherits System.Web.UI.Page

    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer          '事業区分（"1":本体 , "2":入院外）
    Dim gmenu As String          '呼び出し元メニュー
    Dim gikbn1 As Integer           '委託区分（一覧表）
    Dim gikbn2 As Integer           '委託区分（総括票）
    Dim gikbn3 As Integer           '委託区分（CSV）
    Dim gskbn1 As String            '処理区分（一覧表）
    Dim gskbn2 As String            '処理区分（総括票）
    Dim gskbn3 As String            '処理区分（CSV）
    Dim gchkkey As String          'チェックキー
    Dim gupdchk(8) As String           '突合チェックキー
    ''' <summary>
    ''' Provides GetWareki, which Sql_Select_Set uses to turn dates into era-style year strings
    ''' embedded in the query.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure and is replaced in Page_Load by the copy held in the session,
    ''' so every g field below comes from the calling menu.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing session parameter means the session has expired. Response.Redirect ends the
        ' request by throwing ThreadAbortException, so the field copying below does not run with
        ' an empty structure.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")

        Else
            ' Param_Struct is a structure, so CType unboxes a copy; changes to pm here do not
            ' reach the session.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)

        End If

        '各パラメータ取得 
        guserid = pm.guserid                        'ユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ        '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                        '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                            '年度
        gdiv = pm.gdiv                              '事業区分（本体）
        gmenu = pm.gmenu                            '呼び出し元メニュー
        gikbn1 = pm.gikbn1                          '委託区分（一覧表）
        gikbn2 = pm.gikbn2                          '委託区分（総括票）
        gikbn3 = pm.gikbn3                          '委託区分（CSV）
        gskbn1 = pm.gskbn1                          '処理区分（一覧表）
        gskbn2 = pm.gskbn2                          '処理区分（総括票）
        gskbn3 = pm.gskbn3                          '処理区分（CSV）
        ' Concatenates fixed-width pieces. For example, fiscal year 2023, month 2023-04,
        ' prefecture 13, insurer 5 and division 1 give "2023" & "202304" & "13" & "005" & "01" =
        ' "20232023041300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
            gdiv.ToString("d2")


        ' Physical path of the application root, used to locate the .rdlc file that sits beside
        ' the pages.
        Dim root As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim Ocm As New OdbcDbIf
        Dim ds As DataSet
        Dim dts As DataSet
        ds = New DataSet("DataSet1")
        Dim rds As ReportDataSource = New ReportDataSource
        Dim strSql As String

        strSql = Sql_Select_Set()

        Try
            'DB接続関数呼び出し
            Ocm.Connect("kokuho", "kokuho", "kokuho", -1)

            ' The query returns one result set; only Tables(0) is bound to the report.
            ds = Ocm.ExecuteSql3(strSql, -1)

            ' Resetting before setting the path and data source starts the viewer from an empty
            ' local report state.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = root & "J070321印.rdlc"

            ' LocalReport binds data sources by name, so this must match the data set name defined
            ' inside J070321印.rdlc.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            ' Renders the whole report to PDF with default device info. The output parameters
            ' (MIME type, encoding, streams, warnings) are not needed here.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' Response.End stops the request by throwing ThreadAbortException. The first Catch
            ' swallows it so a successful download is not reported as an error, and Finally still
            ' disconnects.
            Response.End()

            ds.Dispose()
            rds = Nothing

        Catch thx As ThreadAbortException

        Catch ex As Exception
            ' Any other failure, such as an SQL error or a missing report file, is written back to
            ' the page as an alert showing the method name and the exception text.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Runs after success (including the abort raised by Response.End) and after errors
            ' alike.
            Ocm.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the complete SQL text from the page fields copied in Page_Load. Date and code values
    ''' are concatenated into the text as literals, and the result is returned with a trailing
    ''' semicolon.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSql As String

        strSql = ""
        strSql = "select "
        ' Every JISY08K7 column is aliased with a tb1_ prefix so that report field names cannot
        ' collide with the joined hm1, tm1, jm1 and gm columns.
        strSql = strSql & " tb1.NENDO as tb1_NENDO"
        strSql = strSql & ",tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.HCD as tb1_HCD"
        strSql = strSql & ",tb1.J0011 as tb1_J0011"
        strSql = strSql & ",tb1.J0012 as tb1_J0012"
        strSql = strSql & ",tb1.J0013 as tb1_J0013"
        strSql = strSql & ",tb1.J0015 as tb1_J0015"
        strSql = strSql & ",tb1.J0016 as tb1_J0016"
        strSql = strSql & ",tb1.J0017 as tb1_J0017"
        strSql = strSql & ",tb1.J0018 as tb1_J0018"
        strSql = strSql & ",tb1.J0019 as tb1_J0019"
        strSql = strSql & ",tb1.J0021 as tb1_J0021"
        strSql = strSql & ",tb1.J0022 as tb1_J0022"
        strSql = strSql & ",tb1.J0023 as tb1_J0023"
        strSql = strSql & ",tb1.J0029 as tb1_J0029"
        strSql = strSql & ",tb1.J0025 as tb1_J0025"
        strSql = strSql & ",tb1.J0026 as tb1_J0026"
        strSql = strSql & ",tb1.J0027 as tb1_J0027"
        strSql = strSql & ",tb1.J0028 as tb1_J0028"
        strSql = strSql & ",tb1.J0031 as tb1_J0031"
        strSql = strSql & ",tb1.J0032 as tb1_J0032"
        strSql = strSql & ",tb1.J0033 as tb1_J0033"
        strSql = strSql & ",tb1.J0039 as tb1_J0039"
        strSql = strSql & ",tb1.J0035 as tb1_J0035"
        strSql = strSql & ",tb1.J0036 as tb1_J0036"
        strSql = strSql & ",tb1.J0037 as tb1_J0037"
        strSql = strSql & ",tb1.J0038 as tb1_J0038"
        strSql = strSql & ",tb1.J0041 as tb1_J0041"
        strSql = strSql & ",tb1.J0042 as tb1_J0042"
        strSql = strSql & ",tb1.J0043 as tb1_J0043"
        strSql = strSql & ",tb1.J0049 as tb1_J0049"
        strSql = strSql & ",tb1.J0045 as tb1_J0045"
        strSql = strSql & ",tb1.J0046 as tb1_J0046"
        strSql = strSql & ",tb1.J0047 as tb1_J0047"
        strSql = strSql & ",tb1.J0048 as tb1_J0048"
        strSql = strSql & ",tb1.J0051 as tb1_J0051"
        strSql = strSql & ",tb1.J0052 as tb1_J0052"
        strSql = strSql & ",tb1.J0053 as tb1_J0053"
        strSql = strSql & ",tb1.J0059 as tb1_J0059"
        strSql = strSql & ",tb1.J0055 as tb1_J0055"
        strSql = strSql & ",tb1.J0056 as tb1_J0056"
        strSql = strSql & ",tb1.J0057 as tb1_J0057"
        strSql = strSql & ",tb1.J0058 as tb1_J0058"
        strSql = strSql & ",tb1.J0061 as tb1_J0061"
        strSql = strSql & ",tb1.J0062 as tb1_J0062"

        strSql = strSql & ",tb1.J0071 as tb1_J0071"
        strSql = strSql & ",tb1.J0072 as tb1_J0072"
        strSql = strSql & ",tb1.J0073 as tb1_J0073"
        strSql = strSql & ",tb1.J0075 as tb1_J0075"
        strSql = strSql & ",tb1.J0076 as tb1_J0076"
        strSql = strSql & ",tb1.J0078 as tb1_J0078"
        strSql = strSql & ",tb1.J0079 as tb1_J0079"
        strSql = strSql & ",tb1.J0081 as tb1_J0081"
        strSql = strSql & ",tb1.J0082 as tb1_J0082"
        strSql = strSql & ",tb1.J0083 as tb1_J0083"
        strSql = strSql & ",tb1.J0085 as tb1_J0085"
        strSql = strSql & ",tb1.J0086 as tb1_J0086"
        strSql = strSql & ",tb1.J0088 as tb1_J0088"
        strSql = strSql & ",tb1.J0089 as tb1_J0089"
        strSql = strSql & ",tb1.J0091 as tb1_J0091"
        strSql = strSql & ",tb1.J0092 as tb1_J0092"
        strSql = strSql & ",tb1.J0093 as tb1_J0093"
        strSql = strSql & ",tb1.J0095 as tb1_J0095"
        strSql = strSql & ",tb1.J0096 as tb1_J0096"
        strSql = strSql & ",tb1.J0098 as tb1_J0098"
        strSql = strSql & ",tb1.J0099 as tb1_J0099"
        strSql = strSql & ",tb1.J0101 as tb1_J0101"
        strSql = strSql & ",tb1.J0102 as tb1_J0102"
        strSql = strSql & ",tb1.J0103 as tb1_J0103"
        strSql = strSql & ",tb1.J0105 as tb1_J0105"
        strSql = strSql & ",tb1.J0106 as tb1_J0106"
        strSql = strSql & ",tb1.J0108 as tb1_J0108"
        strSql = strSql & ",tb1.J0109 as tb1_J0109"
        strSql = strSql & ",tb1.J0111 as tb1_J0111"
        strSql = strSql & ",tb1.J0112 as tb1_J0112"
        strSql = strSql & ",tb1.J0113 as tb1_J0113"
        strSql = strSql & ",tb1.J0115 as tb1_J0115"
        strSql = strSql & ",tb1.J0116 as tb1_J0116"
        strSql = strSql & ",tb1.J0118 as tb1_J0118"
        strSql = strSql & ",tb1.J0119 as tb1_J0119"
        strSql = strSql & ",tb1.J0121 as tb1_J0121"
        strSql = strSql & ",tb1.J0122 as tb1_J0122"

        strSql = strSql & ",tb1.J0131 as tb1_J0131"
        strSql = strSql & ",tb1.J0132 as tb1_J0132"
        strSql = strSql & ",tb1.J0133 as tb1_J0133"
        strSql = strSql & ",tb1.J0139 as tb1_J0139"
        strSql = strSql & ",tb1.J0135 as tb1_J0135"
        strSql = strSql & ",tb1.J0136 as tb1_J0136"
        strSql = strSql & ",tb1.J0137 as tb1_J0137"
        strSql = strSql & ",tb1.J0138 as tb1_J0138"
        strSql = strSql & ",tb1.J0141 as tb1_J0141"
        strSql = strSql & ",tb1.J0142 as tb1_J0142"
        strSql = strSql & ",tb1.J0143 as tb1_J0143"
        strSql = strSql & ",tb1.J0149 as tb1_J0149"
        strSql = strSql & ",tb1.J0145 as tb1_J0145"
        strSql = strSql & ",tb1.J0146 as tb1_J0146"
        strSql = strSql & ",tb1.J0147 as tb1_J0147"
        strSql = strSql & ",tb1.J0148 as tb1_J0148"
        strSql = strSql & ",tb1.J0151 as tb1_J0151"
        strSql = strSql & ",tb1.J0152 as tb1_J0152"
        strSql = strSql & ",tb1.J0161 as tb1_J0161"
        strSql = strSql & ",tb1.J0162 as tb1_J0162"
        strSql = strSql & ",tb1.J0163 as tb1_J0163"
        strSql = strSql & ",tb1.J0165 as tb1_J0165"
        strSql = strSql & ",tb1.J0166 as tb1_J0166"
        strSql = strSql & ",tb1.J0167 as tb1_J0167"
        strSql = strSql & ",tb1.J0168 as tb1_J0168"
        strSql = strSql & ",tb1.J0169 as tb1_J0169"
        strSql = strSql & ",tb1.J0171 as tb1_J0171"
        strSql = strSql & ",tb1.J0172 as tb1_J0172"
        strSql = strSql & ",tb1.J0173 as tb1_J0173"
        strSql = strSql & ",tb1.J0175 as tb1_J0175"
        strSql = strSql & ",tb1.J0176 as tb1_J0176"
        strSql = strSql & ",tb1.J0177 as tb1_J0177"
        strSql = strSql & ",tb1.J0178 as tb1_J0178"
        strSql = strSql & ",tb1.J0179 as tb1_J0179"
        strSql = strSql & ",tb1.J0181 as tb1_J0181"
        strSql = strSql & ",tb1.J0182 as tb1_J0182"
        strSql = strSql & ",tb1.J0191 as tb1_J0191"
        strSql = strSql & ",tb1.J0192 as tb1_J0192"
        strSql = strSql & ",tb1.J0193 as tb1_J0193"

        strSql = strSql & ",tb1.J0001 as tb1_J0001"
        strSql = strSql & ",tb1.J0063 as tb1_J0063"
        strSql = strSql & ",tb1.J0123 as tb1_J0123"

        'クエリー
        strSql = strSql & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '和暦年月
        strSql = strSql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Ten era-year labels are embedded as constant columns, for the fiscal year plus 1 to 5
        ' and minus 1 to 5 years, with spaces removed. For example, gﾈﾝﾄﾞ 2023-04-01 gives Wareki1
        ' from 2024-04-01 and Wareki01 from 2022-04-01.
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSql = strSql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSql = strSql & ", hm1.TNM as hm1_TNM"
        strSql = strSql & ", hm1.HNM as hm1_HNM"
        strSql = strSql & ", tm1.TNM as tm1_TNM"
        ' Prefers the previous insurer number when one is set (greater than 0) and zero-pads it to
        ' three digits with FM000, so hcd 5 becomes "005" and oldhcd 12 becomes "012".
        strSql = strSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"       '更新用のキー項目
        strSql = strSql & ", jm1.印刷F as jm1_印刷F"
        strSql = strSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time-of-day part of the check time is exposed, as text such as "14:05:09".
        strSql = strSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        'Oracle対応
        strSql = strSql & ", gm1.GENGO as gm1_GENGO"
        ' The era name and start date come from the GENGO rows matched by the date-range joins
        ' further down: gm1 for the fiscal year, gm2 for the processing month, gm3 for the start
        ' month.
        strSql = strSql & ", gm1.SDATE as gm1_SDATE"
        strSql = strSql & ", gm2.GENGO as gm2_GENGO"
        strSql = strSql & ", gm2.SDATE as gm2_SDATE"
        strSql = strSql & ", gm3.GENGO as gm3_GENGO"
        strSql = strSql & ", gm3.SDATE as gm3_SDATE"

        '対象年月
        Dim styymm As Date
        ' And binds tighter than Or, so the test is (1 to 299) Or 0 Or 999. Those insurer numbers
        ' start three months before gﾈﾝｹﾞﾂ, and all others start two months before. For example,
        ' insurer 350 with gﾈﾝｹﾞﾂ 2024-06-01 gives 2024-04-01. IIf evaluates both DateAdd calls
        ' before choosing.
        styymm = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' CStr formats the date with the server's current culture, so the text of the stuki column
        ' depends on that setting.
        strSql = strSql & ",'" & CStr(styymm) & "' as stuki"

        ' The processing code selects the form title and the subtitle shown on the report. The
        ' same code also filters tb1.KBN below, and any code not listed gets empty title columns.
        Select Case gskbn1
            Case "7321"

                strSql = strSql & ",'様式第７－３（その２－１）' as 様式名"
                strSql = strSql & ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"

            Case "7322"

                strSql = strSql & ",'様式第７－３（その２－２）' as 様式名"
                strSql = strSql & ",'（国保組合従来分（平成28年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"

            Case "7323"

                strSql = strSql & ",'様式第７－３（その２－３）' as 様式名"
                strSql = strSql & ",'（国保組合従来分（平成29年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"

            Case "7324"

                strSql = strSql & ",'様式第７－３（その２－４）' as 様式名"
                strSql = strSql & ",'（国保組合従来分（平成30年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"

            Case "7325"

                strSql = strSql & ",'様式第７－３（その２－５）' as 様式名"
                strSql = strSql & ",'（国保組合従来分（令和１年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"

            Case "7326"

                strSql = strSql & ",'様式第７－３（その２－６）' as 様式名"
                strSql = strSql & ",'（国保組合従来分（令和２年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"

            Case "7327"

                strSql = strSql & ",'様式第７－３（その２－７）' as 様式名"
                strSql = strSql & ",'（国保組合従来分（令和３年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"

            Case "7328"

                strSql = strSql & ",'様式第７－３（その２－８）' as 様式名"
                strSql = strSql & ",'（国保組合従来分（令和４年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"

            Case "7329"

                strSql = strSql & ",'様式第７－３（その２－９）' as 様式名"
                strSql = strSql & ",'（国保組合従来分（令和５年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"

            Case "732A"

                strSql = strSql & ",'様式第７－３（その２－１０）' as 様式名"
                strSql = strSql & ",'（国保組合従来分（令和６年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"


            Case Else
                strSql = strSql & ",'' as 様式名"
                strSql = strSql & ",'' as 対象年度"

        End Select

        strSql = strSql & " from JISY08K7 as tb1"

        '保険者マスタ
        strSql = strSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        '都道府県マスタ
        strSql = strSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        '状況F（帳票出力チェック用）
        strSql = strSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        'Oracle対応
        strSql = strSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join picks the era whose SDATE–EDATE range contains the given date, compared
        ' as yyyyMMdd text. Fixed-width digits make the text order match date order, and if no era
        ' row matches, the gm columns are null.
        strSql = strSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql = strSql & " left join GENGO as gm3 on gm3.SDATE <= '" & styymm.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & styymm.ToString("yyyyMMdd") & "'"


        'パラメーター（DB条件の指定）
        strSql = strSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                        & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                        & "  and   " & gikbn1.ToString & " = 0)" _
                        & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" _
                        & "  and  tb1.HCD between 300 and 887" _
                        & "  and  tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"

        ' The rows are already limited to the fiscal year, prefecture, form code and insurer
        ' numbers 300 to 887. gikbn1 then chooses the scope: 0 keeps only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
        ' and 1 takes every insurer in the prefecture whose master row has SEL = 1. The rows are
        ' ordered by insurer number.
        strSql = strSql & " order by tb1.hcd"

        strSql = strSql & ";"

        Return strSql

    End Function

    ''' <summary>
    ''' Emits an inline script that shows both texts on separate lines of a browser alert.
    ''' JavaScriptStringEncode escapes quotes and line breaks so an exception message cannot end the
    ''' JavaScript string early.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String
        msg = "<script language=javascript>"
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"
        Response.Write(msg)

    End Sub

End Class
