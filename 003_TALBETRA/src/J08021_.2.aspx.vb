' Turns the reporting parameters stored in the session into a PDF report and streams it straight
' back as the response. Page_Load copies the session's Param_Struct into page fields, and
' Sql_Select_Set reads only those fields to build one SELECT, so the copy must happen before the
' SQL is built. The query runs through OdbcDbIf, its first result table is bound as "DataSet1" to
' the local report J08021印.rdlc, and the rendered bytes are written out. Any other exception is
' shown to the user through JMsgBox as a JavaScript alert.
Imports Microsoft.Reporting.WebForms

Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI

''' <summary>
''' A Web Forms page with no interactive output of its own: every successful request ends with a PDF
''' body, and a failed one ends with an alert script.
''' </summary>
Public Class J08021印
    Inherits System.Web.UI.Page

    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                '//表示されてる人の都道府県を取得
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                 '//表示されてる人のIDを取得
    Dim gﾈﾝｹﾞﾂ As Date                           '//表示対象年月
    Dim gﾈﾝﾄﾞ As Date                         '//表示対象年度
    Dim gdiv As Integer
    Dim gmenu As String
    '//表示区分
    Dim gikbn1, gikbn2 As Integer           '//   0 単一  1 合算
    Dim gikbn3 As Integer                   '//   0 該当者    1 対象者
    '//出力選択
    Dim gskbn1, gskbn2, gskbn3 As String    '//   "1" 選択  " " 未選択
    ''' <summary>
    ''' Built in Page_Load as a fixed-width digit string from the fiscal year, target month,
    ''' prefecture, insurer and division.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so it has nine slots, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure and is replaced by the session copy on each load, so the g*
    ''' fields never hold values from an earlier request.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole request in a fixed order: check the session, copy the parameters, build the
    ''' SQL, query, bind, render and write. Sql_Select_Set is called only after every field it reads
    ''' has been set.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '共通クラス（ClsCommon.vb）にすべて集約
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so none of the code below runs
            ' when the session has no Param entry.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid
        '//表示されてる人の都道府県を取得
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        '//表示されてる人のIDを取得
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        '//表示対象年月
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        '//表示区分
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        '//出力選択
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Pads each part to a fixed width so the key has a fixed length: fiscal year 2019-04-01,
        ' month 2019-06-01, prefecture 5, insurer 12 and gdiv 3 give "2019" & "201906" & "05" &
        ' "012" & "03" = "20192019060501203".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' Resolves the application root on disk; the .rdlc file is looked up directly under it.
        Dim appPath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim MyTable As New OdbcDbIf
        Dim ds1 As New DataSet("DataSet1")
        Dim rd1 As New ReportDataSource

        Dim strsql As String = ""
        '--------------------------------------------

        strsql = Sql_Select_Set()
        ' The connection is opened inside Try so that the Finally block releases it on success, on
        ' a query failure and on the abort raised by Response.End.
        Try

            '保険者項目データの読み込み
            MyTable.Connect("kokuho", "kokuho", "kokuho", -1)
            ds1 = MyTable.ExecuteSql3(strsql, -1)

            ReportViewer1.Reset()
            ' Reset clears any earlier report definition and data sources, so this path and the
            ' single data source added below are the only ones in use.
            ReportViewer1.LocalReport.ReportPath = appPath + "J08021印.rdlc"

            ' This name must match the dataset name declared in the .rdlc; otherwise the report
            ' cannot find its rows.
            rd1.Name = "DataSet1"
            ' Only the first table returned by ExecuteSql3 reaches the report, and its column
            ' aliases, such as tb1_J0011 and hm1_hcd, are the field names the report binds to.
            rd1.Value = ds1.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd1)

            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Passing Nothing as device info renders the PDF with default settings; the remaining
            ' arguments are outputs, and only the byte array is used.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch below absorbs so that no error alert is written after the PDF.
            Response.End()

            ds1.Dispose()
            rd1 = Nothing

        Catch ex As System.Threading.ThreadAbortException
            ' スレッドの例外ならスルー
        Catch ex As System.Exception
            ' The alert script is written into the response body in place of the PDF, and the
            ' Finally block still disconnects.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            MyTable.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the report query by repeated concatenation onto the function's own return value.
    ''' Every filter and computed column comes from the page fields set in Page_Load, and the result
    ''' ends with a semicolon.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""
        Sql_Select_Set = "select "

        '受検者項目
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0177 as tb1_J0177"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0193 as tb1_J0193"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0001 as tb1_J0001"
        ' A scalar subquery gives the insurer name for each row, or NULL when the master has no
        ' matching TCD and HCD.
        Sql_Select_Set = Sql_Select_Set & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '和暦年月日
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql_Select_Set = Sql_Select_Set & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        '状況管理（中止登録）
        Sql_Select_Set = Sql_Select_Set & ", hm1.TNM as hm1_TNM"
        Sql_Select_Set = Sql_Select_Set & ", hm1.HNM as hm1_HNM"
        Sql_Select_Set = Sql_Select_Set & ", tm1.TNM as tm1_TNM"
        'たまに6桁になるときがある保険者の場合はfm000でフォーマットするようにしてみました。
        Sql_Select_Set = Sql_Select_Set & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql_Select_Set = Sql_Select_Set & ", jm1.印刷F as jm1_印刷F"
        Sql_Select_Set = Sql_Select_Set & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as HH24:MI:SS text, so the report receives a string rather
        ' than a time value.
        Sql_Select_Set = Sql_Select_Set & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"


        '元号
        Sql_Select_Set = Sql_Select_Set & ", gm1.GENGO as gm1_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm1.SDATE as gm1_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm2.GENGO as gm2_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm2.SDATE as gm2_SDATE"
        Sql_Select_Set = Sql_Select_Set & ", gm3.GENGO as gm3_GENGO"
        Sql_Select_Set = Sql_Select_Set & ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so the three-month offset applies to insurers 1 to 299,
        ' 0 and 999, and all other insurers use two months. With gﾈﾝｹﾞﾂ 2019-06-01, insurer 12
        ' gives 2019-03-01 and insurer 350 gives 2019-04-01.
        Dim aDate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is turned into text by implicit conversion with the current culture's date
        ' format and is returned as the constant column stuki.
        Sql_Select_Set = Sql_Select_Set & ",'" & aDate & "' as stuki"

        Sql_Select_Set = Sql_Select_Set & " from JISY0912 as tb1"
        Sql_Select_Set = Sql_Select_Set & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql_Select_Set = Sql_Select_Set & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The derived table's GROUP BY over all seven columns makes its rows distinct, and only
        ' division 'J' rows are matched. If one NENDO, TCD and HCD has several distinct status
        ' rows, the matching tb1 row appears once for each of them.
        Sql_Select_Set = Sql_Select_Set & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '元号対応
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql_Select_Set = Sql_Select_Set & " left join GENGO as gm3 on gm3.SDATE <= '" & aDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & aDate.ToString("yyyyMMdd") & "'"

        ' The fiscal year is embedded as culture-formatted date text, so the match depends on how
        ' the database reads that literal.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Sql_Select_Set = Sql_Select_Set & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With gikbn1 = 0 the query keeps only the shown insurer. With gikbn1 = 1 it keeps every
        ' insurer whose master SEL is 1.
        Sql_Select_Set = Sql_Select_Set & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        Sql_Select_Set = Sql_Select_Set & " and   " & gikbn1.ToString & " = 0) "
        Sql_Select_Set = Sql_Select_Set & " or ( (select SEL from 保険者マスタ "
        ' The HCD range of 300 to 887 applies to both branches, so in single mode an insurer such
        ' as 150 returns no rows.
        Sql_Select_Set = Sql_Select_Set & "where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 300 and 887"
        ' Rows come back in insurer code order, which is the order the report receives them.
        Sql_Select_Set = Sql_Select_Set & " order by tb1.hcd"
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

    ''' <summary>
    ''' Shows the two messages in a browser alert, separated by a line break.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strScript As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so each
        ' message stays inside the single-quoted alert literal, while the \n written between them
        ' stays a JavaScript line break.
        strScript += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        strScript += "</script>"

        Response.Write(strScript)
        Exit Sub
    End Sub

End Class
