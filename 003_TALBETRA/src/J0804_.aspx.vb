' Builds a PDF report from one ODBC query and writes it straight into the HTTP response. Page_Load
' copies the session's Param_Struct into the page fields, then Sql_Select_Set reads those fields
' to build the SQL text, so the copying must come first. The first result table is bound to the
' local RDLC report and rendered as PDF. Response.End stops the request by raising
' ThreadAbortException, which is caught and ignored. Any other error is shown as a browser alert
' through JMsgBox.
Imports System.Web
Imports TALBETRA.ClsCommon
Imports Microsoft.Reporting.WebForms
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.Odbc
Imports System.Threading
Public Class J0804印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page_Load refills these fields from the session on every request. Sql_Select_Set reads
    ''' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1.
    ''' </summary>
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
    Dim gchkkey As String
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' This default instance is replaced whenever the session holds "Param".
    ''' </summary>
    Dim pm As Param_Struct = New Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Redirect called with only a URL ends the response, so the copying below runs only when a
        ' Param_Struct is in the session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' DirectCast throws InvalidCastException if the session value is of another type.
            pm = DirectCast(Session("Param"), Param_Struct)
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

        ' D2 and D3 pad with zeros to a minimum width but never cut digits, so the key length can
        ' vary. For example, year 2023, month 2023-06, TCD 13, HCD 5 and div 1 give "2023" &
        ' "202306" & "13" & "005" & "01" = "20232023061300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
        & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim sPath As String
        ' The physical path of the application root, where the .rdlc file is looked up.
        sPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        'SQL作成のためのクラスのインスタンス作成
        Dim odbcDB As New OdbcDbIf
        Dim ds1 As New DataSet("DataSet1")
        Dim rd1 As ReportDataSource = New ReportDataSource
        Dim strSelect As String

        strSelect = Sql_Select_Set()

        Try

            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned DataSet is used below.
            ds1 = odbcDB.ExecuteSql3(strSelect, -1)

            ' Reset clears any earlier report definition and data sources before the path and data
            ' are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = sPath & "J0804印.rdlc"
            ' The name must match the dataset name defined in the .rdlc, or the report finds no
            ' data.
            rd1.Name = "DataSet1"                  'rdlc ファイルから確認
            rd1.Value = ds1.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd1)

            ' Passing Nothing for the optional arguments uses the default PDF settings; the whole
            ' document is held in memory as one byte array.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' End raises ThreadAbortException, so control leaves the Try here and goes through the
            ' catches and Finally.
            Response.End()

            ds1.Dispose()
            rd1 = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' The alert script is written into the response at this point, after anything already
            ' written.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path, including the abort, so the connection is closed once the query
            ' has been attempted.
            odbcDB.Disconnect()
        End Try


    End Sub

    ''' <summary>
    ''' Builds the full SELECT text from the page fields, so it must be called after Page_Load has
    ''' set them. The column aliases become the column names of the DataTable given to the report.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSelect As String = ""

        '--- SQL
        strSelect = "select "

        strSelect = strSelect + " tb1.NENDO as tb1_NENDO"
        strSelect = strSelect + ",tb1.TCD as tb1_TCD"
        strSelect = strSelect + ",tb1.HCD as tb1_HCD"
        strSelect = strSelect + ",tb1.J0011 as tb1_J0011"
        strSelect = strSelect + ",tb1.J0012 as tb1_J0012"
        strSelect = strSelect + ",tb1.J0013 as tb1_J0013"
        strSelect = strSelect + ",tb1.J0015 as tb1_J0015"
        strSelect = strSelect + ",tb1.J0016 as tb1_J0016"
        strSelect = strSelect + ",tb1.J0017 as tb1_J0017"
        strSelect = strSelect + ",tb1.J0018 as tb1_J0018"
        strSelect = strSelect + ",tb1.J0019 as tb1_J0019"
        strSelect = strSelect + ",tb1.J0021 as tb1_J0021"
        strSelect = strSelect + ",tb1.J0022 as tb1_J0022"
        strSelect = strSelect + ",tb1.J0023 as tb1_J0023"
        strSelect = strSelect + ",tb1.J0029 as tb1_J0029"
        strSelect = strSelect + ",tb1.J0025 as tb1_J0025"
        strSelect = strSelect + ",tb1.J0026 as tb1_J0026"
        strSelect = strSelect + ",tb1.J0027 as tb1_J0027"
        strSelect = strSelect + ",tb1.J0028 as tb1_J0028"
        strSelect = strSelect + ",tb1.J0031 as tb1_J0031"
        strSelect = strSelect + ",tb1.J0032 as tb1_J0032"
        strSelect = strSelect + ",tb1.J0033 as tb1_J0033"
        strSelect = strSelect + ",tb1.J0039 as tb1_J0039"
        strSelect = strSelect + ",tb1.J0035 as tb1_J0035"
        strSelect = strSelect + ",tb1.J0036 as tb1_J0036"
        strSelect = strSelect + ",tb1.J0037 as tb1_J0037"
        strSelect = strSelect + ",tb1.J0038 as tb1_J0038"
        strSelect = strSelect + ",tb1.J0041 as tb1_J0041"
        strSelect = strSelect + ",tb1.J0042 as tb1_J0042"
        strSelect = strSelect + ",tb1.J0043 as tb1_J0043"
        strSelect = strSelect + ",tb1.J0049 as tb1_J0049"
        strSelect = strSelect + ",tb1.J0045 as tb1_J0045"
        strSelect = strSelect + ",tb1.J0046 as tb1_J0046"
        strSelect = strSelect + ",tb1.J0047 as tb1_J0047"
        strSelect = strSelect + ",tb1.J0048 as tb1_J0048"
        strSelect = strSelect + ",tb1.J0051 as tb1_J0051"
        strSelect = strSelect + ",tb1.J0052 as tb1_J0052"
        strSelect = strSelect + ",tb1.J0053 as tb1_J0053"
        strSelect = strSelect + ",tb1.J0059 as tb1_J0059"
        strSelect = strSelect + ",tb1.J0055 as tb1_J0055"
        strSelect = strSelect + ",tb1.J0056 as tb1_J0056"
        strSelect = strSelect + ",tb1.J0057 as tb1_J0057"
        strSelect = strSelect + ",tb1.J0058 as tb1_J0058"
        strSelect = strSelect + ",tb1.J0061 as tb1_J0061"
        strSelect = strSelect + ",tb1.J0062 as tb1_J0062"
        strSelect = strSelect + ",tb1.J0071 as tb1_J0071"
        strSelect = strSelect + ",tb1.J0072 as tb1_J0072"
        strSelect = strSelect + ",tb1.J0073 as tb1_J0073"
        strSelect = strSelect + ",tb1.J0075 as tb1_J0075"
        strSelect = strSelect + ",tb1.J0076 as tb1_J0076"
        strSelect = strSelect + ",tb1.J0078 as tb1_J0078"
        strSelect = strSelect + ",tb1.J0079 as tb1_J0079"
        strSelect = strSelect + ",tb1.J0081 as tb1_J0081"
        strSelect = strSelect + ",tb1.J0082 as tb1_J0082"
        strSelect = strSelect + ",tb1.J0083 as tb1_J0083"
        strSelect = strSelect + ",tb1.J0085 as tb1_J0085"
        strSelect = strSelect + ",tb1.J0086 as tb1_J0086"
        strSelect = strSelect + ",tb1.J0088 as tb1_J0088"
        strSelect = strSelect + ",tb1.J0089 as tb1_J0089"
        strSelect = strSelect + ",tb1.J0091 as tb1_J0091"
        strSelect = strSelect + ",tb1.J0092 as tb1_J0092"
        strSelect = strSelect + ",tb1.J0093 as tb1_J0093"
        strSelect = strSelect + ",tb1.J0095 as tb1_J0095"
        strSelect = strSelect + ",tb1.J0096 as tb1_J0096"
        strSelect = strSelect + ",tb1.J0098 as tb1_J0098"
        strSelect = strSelect + ",tb1.J0099 as tb1_J0099"
        strSelect = strSelect + ",tb1.J0101 as tb1_J0101"
        strSelect = strSelect + ",tb1.J0102 as tb1_J0102"
        strSelect = strSelect + ",tb1.J0103 as tb1_J0103"
        strSelect = strSelect + ",tb1.J0105 as tb1_J0105"
        strSelect = strSelect + ",tb1.J0106 as tb1_J0106"
        strSelect = strSelect + ",tb1.J0108 as tb1_J0108"
        strSelect = strSelect + ",tb1.J0109 as tb1_J0109"
        strSelect = strSelect + ",tb1.J0111 as tb1_J0111"
        strSelect = strSelect + ",tb1.J0112 as tb1_J0112"
        strSelect = strSelect + ",tb1.J0113 as tb1_J0113"
        strSelect = strSelect + ",tb1.J0115 as tb1_J0115"
        strSelect = strSelect + ",tb1.J0116 as tb1_J0116"
        strSelect = strSelect + ",tb1.J0118 as tb1_J0118"
        strSelect = strSelect + ",tb1.J0119 as tb1_J0119"
        strSelect = strSelect + ",tb1.J0121 as tb1_J0121"
        strSelect = strSelect + ",tb1.J0122 as tb1_J0122"
        strSelect = strSelect + ",tb1.J0131 as tb1_J0131"
        strSelect = strSelect + ",tb1.J0132 as tb1_J0132"
        strSelect = strSelect + ",tb1.J0133 as tb1_J0133"
        strSelect = strSelect + ",tb1.J0139 as tb1_J0139"
        strSelect = strSelect + ",tb1.J0135 as tb1_J0135"
        strSelect = strSelect + ",tb1.J0136 as tb1_J0136"
        strSelect = strSelect + ",tb1.J0137 as tb1_J0137"
        strSelect = strSelect + ",tb1.J0138 as tb1_J0138"
        strSelect = strSelect + ",tb1.J0141 as tb1_J0141"
        strSelect = strSelect + ",tb1.J0142 as tb1_J0142"
        strSelect = strSelect + ",tb1.J0143 as tb1_J0143"
        strSelect = strSelect + ",tb1.J0149 as tb1_J0149"
        strSelect = strSelect + ",tb1.J0145 as tb1_J0145"
        strSelect = strSelect + ",tb1.J0146 as tb1_J0146"
        strSelect = strSelect + ",tb1.J0147 as tb1_J0147"
        strSelect = strSelect + ",tb1.J0148 as tb1_J0148"
        strSelect = strSelect + ",tb1.J0151 as tb1_J0151"
        strSelect = strSelect + ",tb1.J0152 as tb1_J0152"
        strSelect = strSelect + ",tb1.J0161 as tb1_J0161"
        strSelect = strSelect + ",tb1.J0162 as tb1_J0162"
        strSelect = strSelect + ",tb1.J0163 as tb1_J0163"
        strSelect = strSelect + ",tb1.J0165 as tb1_J0165"
        strSelect = strSelect + ",tb1.J0166 as tb1_J0166"
        strSelect = strSelect + ",tb1.J0167 as tb1_J0167"
        strSelect = strSelect + ",tb1.J0168 as tb1_J0168"
        strSelect = strSelect + ",tb1.J0169 as tb1_J0169"
        strSelect = strSelect + ",tb1.J0171 as tb1_J0171"
        strSelect = strSelect + ",tb1.J0172 as tb1_J0172"
        strSelect = strSelect + ",tb1.J0173 as tb1_J0173"
        strSelect = strSelect + ",tb1.J0175 as tb1_J0175"
        strSelect = strSelect + ",tb1.J0176 as tb1_J0176"
        strSelect = strSelect + ",tb1.J0177 as tb1_J0177"
        strSelect = strSelect + ",tb1.J0178 as tb1_J0178"
        strSelect = strSelect + ",tb1.J0179 as tb1_J0179"
        strSelect = strSelect + ",tb1.J0181 as tb1_J0181"
        strSelect = strSelect + ",tb1.J0182 as tb1_J0182"
        strSelect = strSelect + ",tb1.J0191 as tb1_J0191"
        strSelect = strSelect + ",tb1.J0192 as tb1_J0192"
        strSelect = strSelect + ",tb1.J0193 as tb1_J0193"
        strSelect = strSelect + ",tb1.J0001 as tb1_J0001"

        ' A correlated lookup of the name for the row's TCD and HCD; it yields NULL when no master
        ' row matches.
        strSelect = strSelect + ",(select HNM from 保険者マスタ where " _
                                           & " TCD=tb1.TCD " _
                                          & " and  HCD=tb1.HCD)" _
                                          & " as HNAME"

        ' Wareki values are computed in VB, and each one is sent as a constant string literal, so
        ' every row carries the same value. DateAdd("yyyy", n) shifts gﾈﾝﾄﾞ by whole years, for
        ' example 2023-04-01 plus 1 gives 2024-04-01. Spaces are removed from the string that
        ' GetWareki returns.
        strSelect = strSelect + ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSelect = strSelect + ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSelect = strSelect + ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSelect = strSelect + ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSelect = strSelect + ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSelect = strSelect + ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' The same constant columns for one to five years before gﾈﾝﾄﾞ.
        strSelect = strSelect + ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSelect = strSelect + ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSelect = strSelect + ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSelect = strSelect + ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSelect = strSelect + ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"


        '---保険者マスタ（ヘッダー）
        strSelect = strSelect + ", hm1.TNM as hm1_TNM"
        strSelect = strSelect + ", hm1.HNM as hm1_HNM"
        strSelect = strSelect + ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is above zero and otherwise hcd, padded to three digits by FM000.
        ' For example, oldhcd 0 with hcd 45 gives '045', and oldhcd 12 gives '012'. A NULL oldhcd
        ' fails the test, so hcd is used.
        strSelect = strSelect + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSelect = strSelect + ", jm1.印刷F as jm1_印刷F"
        strSelect = strSelect + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is returned as 24-hour text.
        strSelect = strSelect + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively (see the joins below).
        strSelect = strSelect + ", gm1.GENGO as gm1_GENGO"
        strSelect = strSelect + ", gm1.SDATE as gm1_SDATE"
        strSelect = strSelect + ", gm2.GENGO as gm2_GENGO"
        strSelect = strSelect + ", gm2.SDATE as gm2_SDATE"
        strSelect = strSelect + ", gm3.GENGO as gm3_GENGO"
        strSelect = strSelect + ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test is 1–299, 0 or 999. For example, with gﾈﾝｹﾞﾂ
        ' 2023-06-01, HCD 150 gives 2023-03-01 and HCD 500 gives 2023-04-01. IIf evaluates both
        ' DateAdd calls and returns Object, which is converted back to Date.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                                DateAdd("m", -3, gﾈﾝｹﾞﾂ),
                                DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki is inserted in the default Date string form, which follows the current culture;
        ' the value is the same on every row.
        strSelect = strSelect + ",'" & stuki & "' as stuki"

        strSelect = strSelect + " from JISY0914 as tb1"

        ' The left joins keep every JISY0914 row; columns from an unmatched table come back NULL.
        strSelect = strSelect + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " _
                       & " hm1.HCD = tb1.HCD"

        strSelect = strSelect + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' GROUP BY over all the selected columns only removes exact duplicates. If several
        ' distinct 状況F rows match with DIV 'J', the tb1 row appears once for each of them.
        strSelect = strSelect + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Dates are compared as yyyyMMdd text, whose fixed width makes text order equal date
        ' order. If no range covers the date, the gm columns are NULL; if ranges overlap, rows are
        ' repeated.
        strSelect = strSelect + " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") &
            "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSelect = strSelect + " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") &
            "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSelect = strSelect + " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") &
            "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' gikbn1 = 0 selects only the given HCD, and gikbn1 = 1 selects rows whose master SEL is
        ' 1; any other value matches neither branch and returns no rows. Both branches are also
        ' limited to HCD 300–887 inclusive. For example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 150 with gikbn1 0 returns an
        ' empty table. NENDO is compared with gﾈﾝﾄﾞ in its default string form.
        strSelect = strSelect + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                                            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                                            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                                         & " and   " & gikbn1.ToString() & " = 0)" _
                                                   & " or ( (select SEL from 保険者マスタ where " _
                                                         & " TCD = tb1.TCD " _
                                                          & " and  HCD = tb1.HCD)  = 1 " _
                                                          & " and   " & gikbn1.ToString() & "= 1)) " _
                                         & " and  tb1.HCD between 300 and 887"
        ' The rows reach the report in ascending HCD order.
        strSelect = strSelect + " order by tb1.hcd"
        strSelect = strSelect + ";"

        Return strSelect
    End Function
    ''' <summary>
    ''' Shows two messages as one browser alert by writing a script block into the response.
    ''' JavaScriptStringEncode escapes quotes and line breaks so that each message stays inside the
    ''' JavaScript string, and the literal \n puts the two messages on separate lines.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        'msgbox→jsに変更
        Dim msg As String
        msg = "<script language=javascript>"
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"
        Response.Write(msg)

    End Sub

End Class
