''' <summary>
''' Builds a PDF report from the session's selection and streams it back as the page response. On
''' load, the shared parameter structure is copied from the session into fields. Sql_Select_Set then
''' reads those fields, so it has to run after they are set. The query runs over ODBC, and its first
''' table is bound as DataSet1 to the local report JK45印.rdlc. The rendered bytes are written
''' directly to the response with a PDF content type, any other error is shown through JMsgBox as a
''' script alert, and the Finally block closes the connection.
''' </summary>
Public Class JK45印
    Inherits System.Web.UI.Page
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure and is replaced by the session copy in Page_Load before any
    ''' field is read from it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ''共通情報の設定処理（開始）
        If Session("Param") Is Nothing Then
            ' Redirect with no endResponse argument ends the request, so the field copies below
            ' run only when the session holds a parameter structure.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        'パラメータ情報の設定処理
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

        ' Key layout is year of gﾈﾝﾄﾞ, then yyyyMM of gﾈﾝｹﾞﾂ, a two-digit prefecture number, a
        ' three-digit insurer number and a two-digit div. For example, 2020, 2020-06, 13, 5 and 1
        ' give "20202020061300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        ' Physical path of the application root, used below to locate the .rdlc file.
        Dim reportPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        Dim myodbc As New OdbcDbIf
        Dim mydst As New DataSet("DataSet1")
        Dim myRptds As New Microsoft.Reporting.WebForms.ReportDataSource

        Dim myQuery As String = Sql_Select_Set()

        Try

            myodbc.Connect("kokuho", "kokuho", "kokuho", -1)
            mydst = myodbc.ExecuteSql3(myQuery, -1)

            ' Reset drops any earlier report definition and data sources, so the Add below leaves
            ' exactly one DataSet1.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = reportPath & "JK45印.rdlc"
            'JK45印.rdlcのDataSet1を設定
            myRptds.Name = "DataSet1"
            myRptds.Value = mydst.Tables(0)
            'DataSetに値を設定
            'JK45印.rdlcのDataSet1にAddする
            ReportViewer1.LocalReport.DataSources.Add(myRptds)

            'レポートをPDF形式でレンダリング（from LocalReport）
            Dim barrray As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(barrray)
            ' Response.End aborts the thread. The catch below returns quietly for that abort, and
            ' the Finally block still disconnects.
            Response.End()

            mydst.Dispose()
            myRptds = Nothing

        Catch ex As Threading.ThreadAbortException
            Return
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            myodbc.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds one semicolon-terminated select over JISK042 aliased tb1. It left-joins master tables
    ''' and era rows and adds era labels computed in .NET as constant literal columns. Every value
    ''' comes from the fields Page_Load has already filled.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        strSQL = "select "
        strSQL += " tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0024 as tb1_J0024"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0034 as tb1_J0034"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0044 as tb1_J0044"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0153 as tb1_J0153"
        strSQL += ",tb1.J0154 as tb1_J0154"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0084 as tb1_J0084"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0094 as tb1_J0094"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0104 as tb1_J0104"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0114 as tb1_J0114"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0123 as tb1_J0123"
        strSQL += ",tb1.J0124 as tb1_J0124"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0134 as tb1_J0134"
        strSQL += ",tb1.J0181 as tb1_J0181"
        strSQL += ",tb1.J0182 as tb1_J0182"
        strSQL += ",tb1.J0183 as tb1_J0183"
        strSQL += ",tb1.J0184 as tb1_J0184"
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0193 as tb1_J0193"
        strSQL += ",tb1.J0194 as tb1_J0194"
        strSQL += ",tb1.J0201 as tb1_J0201"
        strSQL += ",tb1.J0202 as tb1_J0202"
        strSQL += ",tb1.J0203 as tb1_J0203"
        strSQL += ",tb1.J0204 as tb1_J0204"

        '元号マスタは年号を採用
        strSQL += ",gm10.GENGO as gm10_GENGO"
        ' Japanese-era date of J0004, computed as its year minus the start year of the matching
        ' GENGO row plus one. For example, J0004 2020-05-03 with SDATE 20190501 gives
        ' 2020-2019+1=2, so "2年5月3日". When no era row matches, the column is null.
        strSQL += ",to_char(to_number(to_char(tb1.J0004,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0004,'FMMM月FMDD日') as gm10_WAREKI"

        ' A scalar subquery must find at most one 保険者マスタ row per TCD/HCD, or the database raises
        ' an error for the whole query.
        strSQL += ",(select HNM from 保険者マスタ where " & _
            " TCD=tb1.TCD " & _
            " and  HCD=tb1.HCD) as HNAME"

        strSQL += ",(select DIV from 保険者マスタ where " & _
            " TCD=tb1.TCD " & _
            " and  HCD=tb1.HCD) as DIV"

        ' Era text is computed once per request from gﾈﾝﾄﾞ, with spaces removed, so the same value
        ' appears on every row.
        strSQL += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"

        ' Wareki1 to Wareki5 move forward one to five years from gﾈﾝﾄﾞ, and Wareki01 to Wareki05
        ' below move back the same amounts.
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        'ここは更正貼付の該当保険者のhcdのマスタ名をとる
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" '"被保険者シール用

        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"

        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"

        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"

        'stuki
        Dim mStuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Uses the default Date-to-string conversion, so the text follows the current culture's
        ' date format rather than the yyyyMMdd used in the gm3 join.
        strSQL += ",'" & mStuki & "' as stuki"

        strSQL += " from JISK042 as tb1"

        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical 状況F rows so they do not multiply
        ' tb1 rows. Rows that differ in any of these columns still each add a row.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' GENGO dates compare as yyyyMMdd strings, which sort the same as dates. gm1, gm2 and gm3
        ' each pick the era covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and mStuki respectively.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & _
                   "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & _
                   "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & mStuki.ToString("yyyyMMdd") & _
                   "' AND gm3.EDATE >= '" & mStuki.ToString("yyyyMMdd") & "'"

        strSQL += " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0004, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0004, 'YYYYMMDD')"

        ' When gikbn1 is 0, only the chosen insurer is returned. When it is 1, every insurer whose
        ' master row has SEL = 1 is returned. Any other value matches no rows, and in all cases
        ' HCD must fall between 300 and 887.
        strSQL += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                     " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                     "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                     " and   " & gikbn1.ToString & " = 0)" & _
                     " or ( (select SEL from 保険者マスタ where" & _
                     "  TCD = tb1.TCD" & _
                     "  and  HCD = tb1.HCD)  = 1" & _
                     "  and   " & gikbn1.ToString & "= 1))" & _
                     "  and  tb1.HCD between 300 and 887"

        ' Ascending insurer number gives the order in which rows reach the report.
        strSQL += " ORDER BY tb1.hcd "

        strSQL += ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' Writes an inline alert, with pMsg1 and pMsg2 on separate lines, into the response output.
    ''' JavaScriptStringEncode escapes quotes and backslashes, so the message text cannot end the
    ''' script string.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strScript As String = "<script language=javascript>"
        strScript += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript += "</script>"
        Response.Write(strScript)
    End Sub

End Class
