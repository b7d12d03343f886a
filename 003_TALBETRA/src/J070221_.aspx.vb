' Reads report parameters from the session, builds one SELECT over JISY08K7 and its master tables,
' runs it over ODBC, binds the first result table to a local RDLC report and sends the rendered
' PDF as the whole response. Page_Load copies the session parameters into the page fields first,
' because Sql_Select_Set reads those fields to build its filter and literal columns. The ODBC
' connection is opened inside a Try and closed in its Finally. Other exceptions are shown to the
' user by JMsgBox as a browser alert.
Imports Microsoft.Reporting.WebForms
Imports System.Data
Imports System.Data.Odbc

Imports System.Web


Public Class J070221印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These page fields are filled from the session parameter structure on each load and then read
    ''' by Sql_Select_Set. They do not persist between requests.
    ''' </summary>
    Dim guserid As String '個人
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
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
    ''' <summary>
    ''' Nine elements, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Used by Sql_Select_Set to turn dates into the Wareki label strings embedded in the query.
    ''' </summary>
    Dim cm As ClsCommon = New ClsCommon

    ''' <summary>
    ''' Holds the structure taken from Session("Param").
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = Nothing 'パラメータ用

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション変数が無ければログイン画面へ
        If (Session("Param") Is Nothing) Then
            ' Redirect with one argument ends the response, so the field copies below run only
            ' when the session value exists.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Throws InvalidCastException if the session holds some other type.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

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

        ' Concatenates the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, the prefecture code padded
        ' to 2 digits, the insurer code padded to 3 and gdiv padded to 2. For example, 2023,
        ' 2023-06, 5, 12 and 3 give "20232023060501203".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'ローカルReportを使用するための１行(ローカルReportを使用しない場合はコメントにしてください。)
        Dim localDirectory As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' Created outside the Try so the Finally can call Disconnect even when Connect fails.
        Dim ODBC As OdbcDbIf = New OdbcDbIf
        ' This placeholder is replaced by the DataSet that ExecuteSql3 returns.
        Dim ds As DataSet = New DataSet("DataSet1")
        Dim rds As New ReportDataSource()

        '帳票上のデータソース名
        Dim strSQL As String

        ' Built before the Try, so an exception raised while building the SQL is not handled by
        ' the catch blocks below.
        strSQL = Sql_Select_Set()

        Try

            '******************************
            'データ取得
            '******************************

            Call ODBC.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only Tables(0) of the result is passed to the report.
            ds = ODBC.ExecuteSql3(strSQL, -1)

            ' Reset clears any earlier report definition and data sources, so the Add below leaves
            ' exactly one source.
            ReportViewer1.Reset()
            ' The .rdlc is loaded from the application root folder resolved by MapPath above.
            ReportViewer1.LocalReport.ReportPath = localDirectory & "J070221印.rdlc"

            ' The name must match the dataset name declared inside the RDLC. The column aliases
            ' built in Sql_Select_Set become the field names the report binds to.
            rds.Name = "DataSet1" '帳票上のデータソース名
            rds.Value = ds.Tables(0)

            ReportViewer1.LocalReport.DataSources.Add(rds)

            'PDFファイルへのエクスポート
            Dim pdfData As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            'HTTPヘッダの書き込み
            Response.ContentType = "Application/pdf"

            'レポートの書き込み
            Response.BinaryWrite(pdfData)
            ' Response.End raises ThreadAbortException, which the first Catch swallows. Finally
            ' still disconnects, and the statements after this point are skipped.
            Response.End()


            ds.Dispose()

            rds = Nothing

        Catch ex As Threading.ThreadAbortException
            'response.end()がcatchされるため、catchから外す
        Catch ex As Exception
            ' Writes the error as an alert script into the response instead of rethrowing it.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path out of the Try, including the abort raised by Response.End.
            Call ODBC.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one statement. Its filters and literal columns come from the page fields set in
    ''' Page_Load, so it must not run before those copies.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        '***********************************************
        '機能      : 帳票用データの取得sql文の設定を行う
        '引数      : なし
        '戻り値    : SQL文
        '備考      : なし
        '***********************************************

        Dim wstrSQL As String

        wstrSQL = ""
        wstrSQL = "select "

        ' Each column is aliased with a tb1_ prefix. The alias, not the physical name, is what the
        ' report sees.
        wstrSQL = wstrSQL & " tb1.NENDO as tb1_NENDO"
        wstrSQL = wstrSQL & ",tb1.TCD as tb1_TCD"
        wstrSQL = wstrSQL & ",tb1.HCD as tb1_HCD"
        wstrSQL = wstrSQL & ",tb1.J0011 as tb1_J0011"
        wstrSQL = wstrSQL & ",tb1.J0012 as tb1_J0012"
        wstrSQL = wstrSQL & ",tb1.J0013 as tb1_J0013"
        wstrSQL = wstrSQL & ",tb1.J0015 as tb1_J0015"
        wstrSQL = wstrSQL & ",tb1.J0016 as tb1_J0016"
        wstrSQL = wstrSQL & ",tb1.J0017 as tb1_J0017"
        wstrSQL = wstrSQL & ",tb1.J0018 as tb1_J0018"
        wstrSQL = wstrSQL & ",tb1.J0019 as tb1_J0019"
        wstrSQL = wstrSQL & ",tb1.J0021 as tb1_J0021"


        wstrSQL = wstrSQL & ",tb1.J0022 as tb1_J0022"
        wstrSQL = wstrSQL & ",tb1.J0023 as tb1_J0023"
        wstrSQL = wstrSQL & ",tb1.J0029 as tb1_J0029"


        wstrSQL = wstrSQL & ",tb1.J0025 as tb1_J0025"
        wstrSQL = wstrSQL & ",tb1.J0026 as tb1_J0026"
        wstrSQL = wstrSQL & ",tb1.J0027 as tb1_J0027"
        wstrSQL = wstrSQL & ",tb1.J0028 as tb1_J0028"
        wstrSQL = wstrSQL & ",tb1.J0031 as tb1_J0031"
        wstrSQL = wstrSQL & ",tb1.J0032 as tb1_J0032"
        wstrSQL = wstrSQL & ",tb1.J0033 as tb1_J0033"
        wstrSQL = wstrSQL & ",tb1.J0039 as tb1_J0039"

        wstrSQL = wstrSQL & ",tb1.J0035 as tb1_J0035"
        wstrSQL = wstrSQL & ",tb1.J0036 as tb1_J0036"
        wstrSQL = wstrSQL & ",tb1.J0037 as tb1_J0037"
        wstrSQL = wstrSQL & ",tb1.J0038 as tb1_J0038"
        wstrSQL = wstrSQL & ",tb1.J0041 as tb1_J0041"
        wstrSQL = wstrSQL & ",tb1.J0042 as tb1_J0042"
        wstrSQL = wstrSQL & ",tb1.J0043 as tb1_J0043"
        wstrSQL = wstrSQL & ",tb1.J0049 as tb1_J0049"

        wstrSQL = wstrSQL & ",tb1.J0045 as tb1_J0045"
        wstrSQL = wstrSQL & ",tb1.J0046 as tb1_J0046"
        wstrSQL = wstrSQL & ",tb1.J0047 as tb1_J0047"
        wstrSQL = wstrSQL & ",tb1.J0048 as tb1_J0048"
        wstrSQL = wstrSQL & ",tb1.J0051 as tb1_J0051"
        wstrSQL = wstrSQL & ",tb1.J0052 as tb1_J0052"
        wstrSQL = wstrSQL & ",tb1.J0053 as tb1_J0053"
        wstrSQL = wstrSQL & ",tb1.J0059 as tb1_J0059"

        wstrSQL = wstrSQL & ",tb1.J0055 as tb1_J0055"
        wstrSQL = wstrSQL & ",tb1.J0056 as tb1_J0056"
        wstrSQL = wstrSQL & ",tb1.J0057 as tb1_J0057"
        wstrSQL = wstrSQL & ",tb1.J0058 as tb1_J0058"
        wstrSQL = wstrSQL & ",tb1.J0061 as tb1_J0061"
        wstrSQL = wstrSQL & ",tb1.J0062 as tb1_J0062"

        wstrSQL = wstrSQL & ",tb1.J0071 as tb1_J0071"
        wstrSQL = wstrSQL & ",tb1.J0072 as tb1_J0072"
        wstrSQL = wstrSQL & ",tb1.J0073 as tb1_J0073"
        wstrSQL = wstrSQL & ",tb1.J0075 as tb1_J0075"
        wstrSQL = wstrSQL & ",tb1.J0076 as tb1_J0076"
        wstrSQL = wstrSQL & ",tb1.J0078 as tb1_J0078"
        wstrSQL = wstrSQL & ",tb1.J0079 as tb1_J0079"
        wstrSQL = wstrSQL & ",tb1.J0081 as tb1_J0081"

        wstrSQL = wstrSQL & ",tb1.J0082 as tb1_J0082"
        wstrSQL = wstrSQL & ",tb1.J0083 as tb1_J0083"
        wstrSQL = wstrSQL & ",tb1.J0085 as tb1_J0085"
        wstrSQL = wstrSQL & ",tb1.J0086 as tb1_J0086"
        wstrSQL = wstrSQL & ",tb1.J0088 as tb1_J0088"
        wstrSQL = wstrSQL & ",tb1.J0089 as tb1_J0089"
        wstrSQL = wstrSQL & ",tb1.J0091 as tb1_J0091"


        wstrSQL = wstrSQL & ",tb1.J0092 as tb1_J0092"
        wstrSQL = wstrSQL & ",tb1.J0093 as tb1_J0093"
        wstrSQL = wstrSQL & ",tb1.J0095 as tb1_J0095"
        wstrSQL = wstrSQL & ",tb1.J0096 as tb1_J0096"
        wstrSQL = wstrSQL & ",tb1.J0098 as tb1_J0098"
        wstrSQL = wstrSQL & ",tb1.J0099 as tb1_J0099"


        wstrSQL = wstrSQL & ",tb1.J0101 as tb1_J0101"
        wstrSQL = wstrSQL & ",tb1.J0102 as tb1_J0102"
        wstrSQL = wstrSQL & ",tb1.J0103 as tb1_J0103"
        wstrSQL = wstrSQL & ",tb1.J0105 as tb1_J0105"
        wstrSQL = wstrSQL & ",tb1.J0106 as tb1_J0106"
        wstrSQL = wstrSQL & ",tb1.J0108 as tb1_J0108"
        wstrSQL = wstrSQL & ",tb1.J0109 as tb1_J0109"
        wstrSQL = wstrSQL & ",tb1.J0111 as tb1_J0111"

        wstrSQL = wstrSQL & ",tb1.J0112 as tb1_J0112"
        wstrSQL = wstrSQL & ",tb1.J0113 as tb1_J0113"
        wstrSQL = wstrSQL & ",tb1.J0115 as tb1_J0115"
        wstrSQL = wstrSQL & ",tb1.J0116 as tb1_J0116"
        wstrSQL = wstrSQL & ",tb1.J0118 as tb1_J0118"
        wstrSQL = wstrSQL & ",tb1.J0119 as tb1_J0119"
        wstrSQL = wstrSQL & ",tb1.J0121 as tb1_J0121"
        wstrSQL = wstrSQL & ",tb1.J0122 as tb1_J0122"

        wstrSQL = wstrSQL & ",tb1.J0131 as tb1_J0131"
        wstrSQL = wstrSQL & ",tb1.J0132 as tb1_J0132"
        wstrSQL = wstrSQL & ",tb1.J0133 as tb1_J0133"
        wstrSQL = wstrSQL & ",tb1.J0139 as tb1_J0139"


        wstrSQL = wstrSQL & ",tb1.J0135 as tb1_J0135"
        wstrSQL = wstrSQL & ",tb1.J0136 as tb1_J0136"
        wstrSQL = wstrSQL & ",tb1.J0137 as tb1_J0137"
        wstrSQL = wstrSQL & ",tb1.J0138 as tb1_J0138"
        wstrSQL = wstrSQL & ",tb1.J0141 as tb1_J0141"
        wstrSQL = wstrSQL & ",tb1.J0142 as tb1_J0142"
        wstrSQL = wstrSQL & ",tb1.J0143 as tb1_J0143"
        wstrSQL = wstrSQL & ",tb1.J0149 as tb1_J0149"

        wstrSQL = wstrSQL & ",tb1.J0145 as tb1_J0145"
        wstrSQL = wstrSQL & ",tb1.J0146 as tb1_J0146"
        wstrSQL = wstrSQL & ",tb1.J0147 as tb1_J0147"
        wstrSQL = wstrSQL & ",tb1.J0148 as tb1_J0148"
        wstrSQL = wstrSQL & ",tb1.J0151 as tb1_J0151"
        wstrSQL = wstrSQL & ",tb1.J0152 as tb1_J0152"

        wstrSQL = wstrSQL & ",tb1.J0161 as tb1_J0161"
        wstrSQL = wstrSQL & ",tb1.J0162 as tb1_J0162"
        wstrSQL = wstrSQL & ",tb1.J0163 as tb1_J0163"
        wstrSQL = wstrSQL & ",tb1.J0165 as tb1_J0165"
        wstrSQL = wstrSQL & ",tb1.J0166 as tb1_J0166"
        wstrSQL = wstrSQL & ",tb1.J0167 as tb1_J0167"
        wstrSQL = wstrSQL & ",tb1.J0168 as tb1_J0168"
        wstrSQL = wstrSQL & ",tb1.J0169 as tb1_J0169"

        wstrSQL = wstrSQL & ",tb1.J0171 as tb1_J0171"
        wstrSQL = wstrSQL & ",tb1.J0172 as tb1_J0172"
        wstrSQL = wstrSQL & ",tb1.J0173 as tb1_J0173"
        wstrSQL = wstrSQL & ",tb1.J0175 as tb1_J0175"
        wstrSQL = wstrSQL & ",tb1.J0176 as tb1_J0176"
        wstrSQL = wstrSQL & ",tb1.J0177 as tb1_J0177"
        wstrSQL = wstrSQL & ",tb1.J0178 as tb1_J0178"
        wstrSQL = wstrSQL & ",tb1.J0179 as tb1_J0179"

        wstrSQL = wstrSQL & ",tb1.J0181 as tb1_J0181"
        wstrSQL = wstrSQL & ",tb1.J0182 as tb1_J0182"

        wstrSQL = wstrSQL & ",tb1.J0191 as tb1_J0191"
        wstrSQL = wstrSQL & ",tb1.J0192 as tb1_J0192"
        wstrSQL = wstrSQL & ",tb1.J0193 as tb1_J0193"

        wstrSQL = wstrSQL & ",tb1.J0001 as tb1_J0001"
        wstrSQL = wstrSQL & ",tb1.J0063 as tb1_J0063"
        wstrSQL = wstrSQL & ",tb1.J0123 as tb1_J0123"


        ' A correlated lookup of the insurer name for each row. It yields NULL when no master row
        ' matches the TCD and HCD.
        wstrSQL = wstrSQL & ",(select HNM from 保険者マスタ where " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as HNAME"

        ' Era-year labels are computed in VB and embedded as quoted literals with spaces removed.
        ' Wareki1 to Wareki5 are 1 to 5 years after gﾈﾝﾄﾞ.
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Wareki01 to Wareki05 go the other way, covering 1 to 5 years before gﾈﾝﾄﾞ.
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        wstrSQL = wstrSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        '*** 20220706 ADD START ***
        wstrSQL = wstrSQL & ", hm1.TNM as hm1_TNM"
        wstrSQL = wstrSQL & ", hm1.HNM as hm1_HNM"
        wstrSQL = wstrSQL & ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, zero-padded to three digits. For
        ' example, hcd 12 with oldhcd 0 gives '012'. A NULL oldhcd fails the test and falls to
        ' hcd.
        wstrSQL = wstrSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        wstrSQL = wstrSQL & ", jm1.印刷F as jm1_印刷F"
        wstrSQL = wstrSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted as a 24-hour HH:MI:SS string.
        wstrSQL = wstrSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        wstrSQL = wstrSQL & ", gm1.GENGO as gm1_GENGO"
        wstrSQL = wstrSQL & ", gm1.SDATE as gm1_SDATE"

        wstrSQL = wstrSQL & ", gm2.GENGO as gm2_GENGO"
        wstrSQL = wstrSQL & ", gm2.SDATE as gm2_SDATE"

        wstrSQL = wstrSQL & ", gm3.GENGO as gm3_GENGO"
        wstrSQL = wstrSQL & ", gm3.SDATE as gm3_SDATE"

        ' In VB, And binds tighter than Or, so the test is (1 to 299) or 0 or 999. Those codes go
        ' back 3 months and all others go back 2. With gﾈﾝｹﾞﾂ 2023-06-01, code 150 gives
        ' 2023-03-01 and code 400 gives 2023-04-01. IIf evaluates both DateAdd calls either way.
        Dim w_stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is turned into text by implicit conversion, so the literal takes the current
        ' culture's default date format.
        wstrSQL = wstrSQL & ",'" & w_stuki & "' as stuki"

        ' gskbn1 picks the form title and target-year caption here and also filters tb1.KBN in the
        ' WHERE clause. Code 722A is the tenth variant. Any unlisted code yields empty strings for
        ' both columns.
        Select Case gskbn1
            Case "7221"
                wstrSQL = wstrSQL & ",'様式第７－２（その２－１）' as 様式名"
                wstrSQL = wstrSQL & ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            Case "7222"
                wstrSQL = wstrSQL & ",'様式第７－２（その２－２）' as 様式名"
                wstrSQL = wstrSQL & ",'（国保組合従来分（平成28年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            Case "7223"
                wstrSQL = wstrSQL & ",'様式第７－２（その２－３）' as 様式名"
                wstrSQL = wstrSQL & ",'（国保組合従来分（平成29年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            Case "7224"
                wstrSQL = wstrSQL & ",'様式第７－２（その２－４）' as 様式名"
                wstrSQL = wstrSQL & ",'（国保組合従来分（平成30年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            Case "7225"
                wstrSQL = wstrSQL & ",'様式第７－２（その２－５）' as 様式名"
                wstrSQL = wstrSQL & ",'（国保組合従来分（令和１年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            Case "7226"
                wstrSQL = wstrSQL & ",'様式第７－２（その２－６）' as 様式名"
                wstrSQL = wstrSQL & ",'（国保組合従来分（令和２年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            Case "7227"
                wstrSQL = wstrSQL & ",'様式第７－２（その２－７）' as 様式名"
                wstrSQL = wstrSQL & ",'（国保組合従来分（令和３年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            Case "7228"
                wstrSQL = wstrSQL & ",'様式第７－２（その２－８）' as 様式名"
                wstrSQL = wstrSQL & ",'（国保組合従来分（令和４年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            Case "7229"
                wstrSQL = wstrSQL & ",'様式第７－２（その２－９）' as 様式名"
                wstrSQL = wstrSQL & ",'（国保組合従来分（令和５年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            Case "722A"
                wstrSQL = wstrSQL & ",'様式第７－２（その２－１０）' as 様式名"
                wstrSQL = wstrSQL & ",'（国保組合従来分（令和６年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            Case Else
                wstrSQL = wstrSQL & ",'' as 様式名"
                wstrSQL = wstrSQL & ",'' as 対象年度"
        End Select

        ' All joins below are left joins, so every tb1 row that passes the filter is kept even
        ' when a master row is missing.
        wstrSQL = wstrSQL & " from JISY08K7 as tb1"

        wstrSQL = wstrSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        wstrSQL = wstrSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses status rows that are identical in all listed columns.
        ' Only rows with DIV 'J' match. If a key still has several distinct status rows, the
        ' matching tb1 row is repeated once per row.
        wstrSQL = wstrSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Picks the GENGO row whose SDATE to EDATE range contains the date. The date is written as
        ' yyyyMMdd, so string comparison follows calendar order when the columns use the same
        ' format.
        wstrSQL = wstrSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" & " AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wstrSQL = wstrSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" & " AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        wstrSQL = wstrSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & w_stuki.ToString("yyyyMMdd") & "'" & " AND gm3.EDATE >= '" & w_stuki.ToString("yyyyMMdd") & "'"
        '*** 20220706 ADD E N D ***

        wstrSQL = wstrSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and " & " (" & "(tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0)" _
            & " or " & "( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1)" & ")" _
            & " " & " and " & " tb1.HCD between 300 and 887 " _
            & " and " & " tb1.KBN = " & "'" & If(gskbn1, "").Replace("'", "''") & "'"

        ' The filter above keeps rows for year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It then takes
        ' either the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ when gikbn1 is 0, or every insurer whose master
        ' SEL is 1 when gikbn1 is 1, always limited to HCD 300 to 887 and KBN equal to gskbn1. For
        ' example, gikbn1 0 with insurer 150 returns no rows because 150 is outside that range. A
        ' gikbn1 of any other value also returns nothing.
        wstrSQL = wstrSQL & " order by tb1.hcd"

        ' The statement is terminated with a semicolon before being passed to ExecuteSql3.
        wstrSQL = wstrSQL & ";"

        Return wstrSQL

    End Function

    ''' <summary>
    ''' Called from the Page_Load error handler with the method name as pMsg1 and the exception text
    ''' as pMsg2.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        '***********************************************
        '機能      : メッセージ表示
        '引数      : pMsg1 = メッセージタイトル
        '        　  pMsg2 = メッセージ内容
        '戻り値    : なし
        '備考      : なし
        '***********************************************

        Dim wstrScript As String

        wstrScript = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters so neither text can end the
        ' single-quoted literal. The VB "\n" is a literal backslash and n, which JavaScript reads
        ' as a line break between title and message.
        wstrScript = wstrScript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        wstrScript = wstrScript & "<" & "/script>"

        ' Written directly to the response stream, so it appears ahead of the page's rendered
        ' markup.
        Response.Write(wstrScript)

    End Sub

End Class
