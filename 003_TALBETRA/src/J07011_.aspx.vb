' Serves a report as a PDF. On load it reads the user's parameters from the session into page
' fields, builds one SELECT over JISY081 and its master tables, and runs it through OdbcDbIf. It
' then binds the first result table to the local report J07011印.rdlc, renders it to PDF and writes
' the bytes as the response. Sql_Select_Set reads the fields Page_Load fills, so it must be called
' only after those assignments. Errors are shown to the browser as a JavaScript alert by JMsgBox,
' and the connection is closed in Finally whatever the outcome.
Imports Microsoft.Reporting.WebForms

Public Class J07011印
    Inherits System.Web.UI.Page

    Dim guserid As String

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
    ''' <summary>
    ''' Holds a composite key that Page_Load builds from the year, month, prefecture, insurer and
    ''' division values.
    ''' </summary>
    Dim gchkkey As String
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure and is replaced by the session's "Param" object on every load.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim applicationPath As String
        Dim oDBIf As OdbcDbIf
        Dim oDs As DataSet
        Dim oRDs As ReportDataSource
        Dim oResult() As Byte
        Dim sqlName As String

        'セッション情報確認
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the request here by raising ThreadAbortException, so none of
            ' the code below runs when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        guserid = pm.guserid

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ   '00:国保連 01~47:各都道府県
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

        ' Joins the four-digit year of gﾈﾝﾄﾞ, the yyyyMM of gﾈﾝｹﾞﾂ, TCD padded to 2 digits, HCD
        ' padded to 3 and gdiv padded to 2, giving 17 characters. For example, TCD 13, HCD 5 and
        ' gdiv 1 contribute "13", "005" and "01"; a value wider than its pad, such as HCD 1000,
        ' lengthens the key.
        gchkkey = CStr(gﾈﾝﾄﾞ.ToString("yyyy")) & CStr(gﾈﾝｹﾞﾂ.ToString("yyyyMM")) & CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2")) & CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3")) & CStr(gdiv.ToString("d2"))

        ' RDLCのフルパスを取得する(1)
        applicationPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' SQLインスタンス生成
        oDBIf = New OdbcDbIf
        oDs = New DataSet("DataSet1")
        oRDs = New ReportDataSource()
        ' The SQL is built before the Try, so it relies only on the fields assigned above and
        ' needs no open connection.
        sqlName = Sql_Select_Set()


        Try
            ' データベースコネクト
            oDBIf.Connect("kokuho", "kokuho", "<password>", -1)

            ' SQL実行
            oDs = oDBIf.ExecuteSql3(sqlName, -1)

            ' DataSet割り当て
            ReportViewer1.Reset()
            ' Reset clears any earlier report definition and data sources, so only the single
            ' source added below is bound.
            ReportViewer1.LocalReport.ReportPath = applicationPath + "J07011印.rdlc"            '共通設定
            ' This name must match the dataset name the report definition binds its fields to.
            oRDs.Name = "DataSet1"
            ' Only the first table is used, and the report's fields bind to the prefixed aliases
            ' the query produces, such as tb1_J0011 or hm1_TNM.
            oRDs.Value = oDs.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(oRDs)

            ' レポート生成
            oResult = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' Response設定
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(oResult)

            ' Response(書き込みの実行)
            Response.End()


            oDs.Dispose()
            oRDs = Nothing
        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception
            ' Reached when connecting, querying or rendering fails. The ThreadAbortException that
            ' Response.End raises after a successful write is caught by the empty handler above,
            ' so a delivered PDF is never followed by an alert.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            'クローズ
            oDBIf.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the complete query text, with one row per matching JISY081 record in insurer-number
    ''' order. Every selected column is aliased with its table prefix, so names such as TNM from
    ''' both hm1 and tm1 stay distinct as hm1_TNM and tm1_TNM.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim iSqlStr As String

        iSqlStr = ""
        iSqlStr = "select "
        iSqlStr = iSqlStr & " tb1.NENDO as tb1_NENDO"
        iSqlStr = iSqlStr & ",tb1.TCD as tb1_TCD"
        iSqlStr = iSqlStr & ",tb1.HCD as tb1_HCD"
        iSqlStr = iSqlStr & ",tb1.J0011 as tb1_J0011"
        iSqlStr = iSqlStr & ",tb1.J0012 as tb1_J0012"
        iSqlStr = iSqlStr & ",tb1.J0013 as tb1_J0013"
        iSqlStr = iSqlStr & ",tb1.J0014 as tb1_J0014"
        iSqlStr = iSqlStr & ",tb1.J0015 as tb1_J0015"
        iSqlStr = iSqlStr & ",tb1.J0016 as tb1_J0016"
        iSqlStr = iSqlStr & ",tb1.J0017 as tb1_J0017"
        iSqlStr = iSqlStr & ",tb1.J0018 as tb1_J0018"
        iSqlStr = iSqlStr & ",tb1.J0019 as tb1_J0019"
        iSqlStr = iSqlStr & ",tb1.J0021 as tb1_J0021"
        iSqlStr = iSqlStr & ",tb1.J0022 as tb1_J0022"
        iSqlStr = iSqlStr & ",tb1.J0023 as tb1_J0023"
        iSqlStr = iSqlStr & ",tb1.J0029 as tb1_J0029"
        iSqlStr = iSqlStr & ",tb1.J0024 as tb1_J0024"
        iSqlStr = iSqlStr & ",tb1.J0025 as tb1_J0025"
        iSqlStr = iSqlStr & ",tb1.J0026 as tb1_J0026"
        iSqlStr = iSqlStr & ",tb1.J0027 as tb1_J0027"
        iSqlStr = iSqlStr & ",tb1.J0028 as tb1_J0028"
        iSqlStr = iSqlStr & ",tb1.J0031 as tb1_J0031"
        iSqlStr = iSqlStr & ",tb1.J0032 as tb1_J0032"
        iSqlStr = iSqlStr & ",tb1.J0033 as tb1_J0033"
        iSqlStr = iSqlStr & ",tb1.J0039 as tb1_J0039"
        iSqlStr = iSqlStr & ",tb1.J0034 as tb1_J0034"
        iSqlStr = iSqlStr & ",tb1.J0035 as tb1_J0035"
        iSqlStr = iSqlStr & ",tb1.J0036 as tb1_J0036"
        iSqlStr = iSqlStr & ",tb1.J0037 as tb1_J0037"
        iSqlStr = iSqlStr & ",tb1.J0038 as tb1_J0038"
        iSqlStr = iSqlStr & ",tb1.J0041 as tb1_J0041"
        iSqlStr = iSqlStr & ",tb1.J0042 as tb1_J0042"
        iSqlStr = iSqlStr & ",tb1.J0043 as tb1_J0043"
        iSqlStr = iSqlStr & ",tb1.J0049 as tb1_J0049"
        iSqlStr = iSqlStr & ",tb1.J0044 as tb1_J0044"
        iSqlStr = iSqlStr & ",tb1.J0045 as tb1_J0045"
        iSqlStr = iSqlStr & ",tb1.J0046 as tb1_J0046"
        iSqlStr = iSqlStr & ",tb1.J0047 as tb1_J0047"
        iSqlStr = iSqlStr & ",tb1.J0048 as tb1_J0048"
        iSqlStr = iSqlStr & ",tb1.J0051 as tb1_J0051"
        iSqlStr = iSqlStr & ",tb1.J0052 as tb1_J0052"
        iSqlStr = iSqlStr & ",tb1.J0053 as tb1_J0053"
        iSqlStr = iSqlStr & ",tb1.J0059 as tb1_J0059"
        iSqlStr = iSqlStr & ",tb1.J0054 as tb1_J0054"
        iSqlStr = iSqlStr & ",tb1.J0055 as tb1_J0055"
        iSqlStr = iSqlStr & ",tb1.J0056 as tb1_J0056"
        iSqlStr = iSqlStr & ",tb1.J0057 as tb1_J0057"
        iSqlStr = iSqlStr & ",tb1.J0058 as tb1_J0058"
        iSqlStr = iSqlStr & ",tb1.J0061 as tb1_J0061"
        iSqlStr = iSqlStr & ",tb1.J0062 as tb1_J0062"
        iSqlStr = iSqlStr & ",tb1.J0071 as tb1_J0071"
        iSqlStr = iSqlStr & ",tb1.J0072 as tb1_J0072"
        iSqlStr = iSqlStr & ",tb1.J0073 as tb1_J0073"
        iSqlStr = iSqlStr & ",tb1.J0075 as tb1_J0075"
        iSqlStr = iSqlStr & ",tb1.J0076 as tb1_J0076"
        iSqlStr = iSqlStr & ",tb1.J0078 as tb1_J0078"
        iSqlStr = iSqlStr & ",tb1.J0079 as tb1_J0079"
        iSqlStr = iSqlStr & ",tb1.J0081 as tb1_J0081"
        iSqlStr = iSqlStr & ",tb1.J0082 as tb1_J0082"
        iSqlStr = iSqlStr & ",tb1.J0083 as tb1_J0083"
        iSqlStr = iSqlStr & ",tb1.J0085 as tb1_J0085"
        iSqlStr = iSqlStr & ",tb1.J0086 as tb1_J0086"
        iSqlStr = iSqlStr & ",tb1.J0088 as tb1_J0088"
        iSqlStr = iSqlStr & ",tb1.J0089 as tb1_J0089"
        iSqlStr = iSqlStr & ",tb1.J0091 as tb1_J0091"
        iSqlStr = iSqlStr & ",tb1.J0092 as tb1_J0092"
        iSqlStr = iSqlStr & ",tb1.J0093 as tb1_J0093"
        iSqlStr = iSqlStr & ",tb1.J0095 as tb1_J0095"
        iSqlStr = iSqlStr & ",tb1.J0096 as tb1_J0096"
        iSqlStr = iSqlStr & ",tb1.J0098 as tb1_J0098"
        iSqlStr = iSqlStr & ",tb1.J0099 as tb1_J0099"
        iSqlStr = iSqlStr & ",tb1.J0101 as tb1_J0101"
        iSqlStr = iSqlStr & ",tb1.J0102 as tb1_J0102"
        iSqlStr = iSqlStr & ",tb1.J0103 as tb1_J0103"
        iSqlStr = iSqlStr & ",tb1.J0105 as tb1_J0105"
        iSqlStr = iSqlStr & ",tb1.J0106 as tb1_J0106"
        iSqlStr = iSqlStr & ",tb1.J0108 as tb1_J0108"
        iSqlStr = iSqlStr & ",tb1.J0109 as tb1_J0109"
        iSqlStr = iSqlStr & ",tb1.J0111 as tb1_J0111"
        iSqlStr = iSqlStr & ",tb1.J0112 as tb1_J0112"
        iSqlStr = iSqlStr & ",tb1.J0113 as tb1_J0113"
        iSqlStr = iSqlStr & ",tb1.J0115 as tb1_J0115"
        iSqlStr = iSqlStr & ",tb1.J0116 as tb1_J0116"
        iSqlStr = iSqlStr & ",tb1.J0118 as tb1_J0118"
        iSqlStr = iSqlStr & ",tb1.J0119 as tb1_J0119"
        iSqlStr = iSqlStr & ",tb1.J0121 as tb1_J0121"
        iSqlStr = iSqlStr & ",tb1.J0122 as tb1_J0122"
        iSqlStr = iSqlStr & ",tb1.J0131 as tb1_J0131"
        iSqlStr = iSqlStr & ",tb1.J0132 as tb1_J0132"
        iSqlStr = iSqlStr & ",tb1.J0133 as tb1_J0133"
        iSqlStr = iSqlStr & ",tb1.J0139 as tb1_J0139"
        iSqlStr = iSqlStr & ",tb1.J0134 as tb1_J0134"
        iSqlStr = iSqlStr & ",tb1.J0135 as tb1_J0135"
        iSqlStr = iSqlStr & ",tb1.J0136 as tb1_J0136"
        iSqlStr = iSqlStr & ",tb1.J0137 as tb1_J0137"
        iSqlStr = iSqlStr & ",tb1.J0138 as tb1_J0138"
        iSqlStr = iSqlStr & ",tb1.J0141 as tb1_J0141"
        iSqlStr = iSqlStr & ",tb1.J0142 as tb1_J0142"
        iSqlStr = iSqlStr & ",tb1.J0143 as tb1_J0143"
        iSqlStr = iSqlStr & ",tb1.J0149 as tb1_J0149"
        iSqlStr = iSqlStr & ",tb1.J0144 as tb1_J0144"
        iSqlStr = iSqlStr & ",tb1.J0145 as tb1_J0145"
        iSqlStr = iSqlStr & ",tb1.J0146 as tb1_J0146"
        iSqlStr = iSqlStr & ",tb1.J0147 as tb1_J0147"
        iSqlStr = iSqlStr & ",tb1.J0148 as tb1_J0148"
        iSqlStr = iSqlStr & ",tb1.J0151 as tb1_J0151"
        iSqlStr = iSqlStr & ",tb1.J0152 as tb1_J0152"
        iSqlStr = iSqlStr & ",tb1.J0161 as tb1_J0161"
        iSqlStr = iSqlStr & ",tb1.J0162 as tb1_J0162"
        iSqlStr = iSqlStr & ",tb1.J0163 as tb1_J0163"
        iSqlStr = iSqlStr & ",tb1.J0165 as tb1_J0165"
        iSqlStr = iSqlStr & ",tb1.J0166 as tb1_J0166"
        iSqlStr = iSqlStr & ",tb1.J0167 as tb1_J0167"
        iSqlStr = iSqlStr & ",tb1.J0168 as tb1_J0168"
        iSqlStr = iSqlStr & ",tb1.J0169 as tb1_J0169"
        iSqlStr = iSqlStr & ",tb1.J0171 as tb1_J0171"
        iSqlStr = iSqlStr & ",tb1.J0172 as tb1_J0172"
        iSqlStr = iSqlStr & ",tb1.J0173 as tb1_J0173"
        iSqlStr = iSqlStr & ",tb1.J0175 as tb1_J0175"
        iSqlStr = iSqlStr & ",tb1.J0176 as tb1_J0176"
        iSqlStr = iSqlStr & ",tb1.J0177 as tb1_J0177"
        iSqlStr = iSqlStr & ",tb1.J0178 as tb1_J0178"
        iSqlStr = iSqlStr & ",tb1.J0179 as tb1_J0179"
        iSqlStr = iSqlStr & ",tb1.J0181 as tb1_J0181"
        iSqlStr = iSqlStr & ",tb1.J0182 as tb1_J0182"
        iSqlStr = iSqlStr & ",tb1.J0191 as tb1_J0191"
        iSqlStr = iSqlStr & ",tb1.J0192 as tb1_J0192"
        iSqlStr = iSqlStr & ",tb1.J0193 as tb1_J0193"
        iSqlStr = iSqlStr & ",tb1.J0001 as tb1_J0001"
        iSqlStr = iSqlStr & ",tb1.J0063 as tb1_J0063"
        iSqlStr = iSqlStr & ",tb1.J0123 as tb1_J0123"
        iSqlStr = iSqlStr & ", hm1.TNM as hm1_TNM"
        iSqlStr = iSqlStr & ", hm1.HNM as hm1_HNM"
        iSqlStr = iSqlStr & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer number when it is positive, otherwise the current one, zero-padded
        ' to three digits by FM000. For example, oldhcd 12 gives "012", while a null or zero
        ' oldhcd with hcd 7 gives "007", because a null comparison is not true.
        iSqlStr = iSqlStr & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        iSqlStr = iSqlStr & ", jm1.印刷F as jm1_印刷F"
        iSqlStr = iSqlStr & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Formats the check time on a 24-hour clock so the report receives it as text.
        iSqlStr = iSqlStr & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' The three GENGO joins each pick the row whose SDATE–EDATE range contains a date: gm1 for
        ' gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for the computed stuki. When no range matches, these
        ' columns are null.
        iSqlStr = iSqlStr & ", gm1.GENGO as gm1_GENGO"
        iSqlStr = iSqlStr & ", gm1.SDATE as gm1_SDATE"
        iSqlStr = iSqlStr & ", gm2.GENGO as gm2_GENGO"
        iSqlStr = iSqlStr & ", gm2.SDATE as gm2_SDATE"
        iSqlStr = iSqlStr & ", gm3.GENGO as gm3_GENGO"
        iSqlStr = iSqlStr & ", gm3.SDATE as gm3_SDATE"
        Dim iStuki As Date
        ' And binds tighter than Or, so insurer numbers 1–299, 0 and 999 step back three months
        ' from gﾈﾝｹﾞﾂ, and every other number steps back two. For example, 150 gives −3 months and
        ' 500 gives −2. DateAdd keeps the day but clamps it to the target month's last day.
        iStuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embedded as a literal, so every row carries the same stuki value, written in the current
        ' culture's default date format.
        iSqlStr = iSqlStr & ",'" & CStr(iStuki) & "' as stuki"
        iSqlStr = iSqlStr & " from JISY081 as tb1"
        iSqlStr = iSqlStr & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        iSqlStr = iSqlStr & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses identical 状況F rows into one, and only DIV
        ' 'J' rows join. Distinct status rows for the same NENDO/TCD/HCD would still repeat the
        ' tb1 row.
        iSqlStr = iSqlStr & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' SDATE and EDATE are compared with yyyyMMdd text, whose character order matches date
        ' order for eight-digit values.
        iSqlStr = iSqlStr & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        iSqlStr = iSqlStr & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        iSqlStr = iSqlStr & " left join GENGO as gm3 on gm3.SDATE <= '" & iStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & iStuki.ToString("yyyyMMdd") & "'"
        ' gikbn1 selects the scope. With 0, only the one HCD from the session matches. With 1,
        ' every insurer in the prefecture whose master SEL is 1 matches. Any other value matches
        ' nothing. NENDO is compared with the default string form of gﾈﾝﾄﾞ. The range 001–887 is
        ' applied in all cases, so gikbn1 = 0 with insurer 999 returns no rows.
        iSqlStr = iSqlStr & " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" _
                & "  and  tb1.HCD between 001 and 887"
        ' Orders the report's rows by insurer number.
        iSqlStr = iSqlStr & " order by tb1.hcd"
        iSqlStr = iSqlStr & ";"
        Return iSqlStr
    End Function

    ''' <summary>
    ''' Writes an alert script straight into the response at the point of the call, with the method
    ''' name and message separated by a JavaScript line break. Both parts are
    ''' JavaScript-string-encoded, so quotes or newlines in an exception message cannot end the
    ''' alert's string literal early.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim sScript As String

        sScript = "<script language=javascript>"
        sScript = sScript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        ' The concatenation produces an ordinary closing script tag.
        sScript = sScript & "<" & "/script>"
        Response.Write(sScript)
    End Sub

End Class
