' Produces a PDF report for one fiscal year and one prefecture as soon as the page loads.
' Page_Load restores the search conditions from the Param_Struct kept in session and copies them
' into page fields, which Sql_Select_Set then reads to build a single SELECT over JISY091 joined
' with master, status and era rows. The query result is bound as DataSet1 to the local report
' J0801印.rdlc, rendered as PDF and written directly to the response, which is then ended. Any
' error other than the thread abort raised by ending the response is shown through JMsgBox as a
' browser alert.
Imports System
Imports System.Data
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class J0801印
    Inherits System.Web.UI.Page
    '変数定義
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer       '検索用都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           '検索用保健者番号
    Dim gﾈﾝｹﾞﾂ As Date                  '当月処理年月
    Dim gﾈﾝﾄﾞ As Date                   '当年度処理年度
    Dim gdiv As Integer                 '処理区分（2:後期特定印刷）
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' Holds nine elements, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts empty; Page_Load replaces it with the session copy before any field is read.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim dirpath As String
        Dim odbc As OdbcDbIf
        Dim ds As DataSet
        Dim rs As ReportDataSource
        Dim selstr As String

        ' Without session parameters nothing can be queried. Response.Redirect ends the response
        ' by default, so the assignments below run only when Param exists.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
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
        ' Fixed-width key made of the year, year-month, two-digit prefecture, three-digit insurer
        ' and two-digit division. For example, prefecture 5, insurer 12 and division 2 add "05",
        ' "012" and "02" after the date parts.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' Physical path of the application root, where the .rdlc file is loaded from.
        dirpath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        odbc = New OdbcDbIf
        ds = New DataSet("DataSet1")
        rs = New ReportDataSource

        ' The SQL is built from the fields copied above, so this call must come after those
        ' assignments.
        selstr = Sql_Select_Set()

        Try
            ' The connection is opened inside Try so that Finally disconnects on every path,
            ' including the abort raised by Response.End.
            odbc.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)

            ds = odbc.ExecuteSql3(selstr, -1)

            ' Reset clears any earlier report definition and data sources on the control, so the
            ' path and the single data source set below are the only ones.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = dirpath & "J0801印.rdlc"

            ' This name must match the dataset name defined in the .rdlc, or rendering fails
            ' because no data source is supplied.
            rs.Name = "DataSet1"
            rs.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rs)

            '帳票の表示
            Dim mimeType As String = Nothing
            ' These are output parameters that Render fills; only the returned byte array is used
            ' afterwards.
            Dim encoding As String = Nothing
            Dim extesion As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Microsoft.Reporting.WebForms.Warning() = Nothing
            Dim L_Bytes As Byte()

            '帳票作成
            L_Bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extesion, streamids, warnings)
            'PDFデータ出力
            Response.ContentType = "Application/pdf"
            ' The PDF bytes become the whole response body instead of page markup.
            Response.BinaryWrite(L_Bytes)
            ' Response.End stops the thread with ThreadAbortException. That exception is caught
            ' and ignored below so it is not reported as an error.
            Response.End()

            ds.Dispose()
            rs = Nothing

        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure, such as connecting, running the SQL or rendering, is shown as an
            ' alert that names this method and gives the message.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Runs on success, on error and on the thread abort.
            odbc.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the report query as one string, putting the page fields directly into it as literals,
    ''' and ends it with a semicolon.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim selstr As String = ""

        selstr = "select "
        selstr &= " tb1.NENDO as tb1_NENDO"
        selstr &= ",tb1.TCD as tb1_TCD"
        selstr &= ",tb1.HCD as tb1_HCD"

        ' Each tb1 column gets a tb1_ prefix, which becomes its column name in the returned
        ' DataTable.
        selstr &= ",tb1.J0011 as tb1_J0011"
        selstr &= ",tb1.J0012 as tb1_J0012"
        selstr &= ",tb1.J0013 as tb1_J0013"
        selstr &= ",tb1.J0015 as tb1_J0015"
        selstr &= ",tb1.J0016 as tb1_J0016"
        selstr &= ",tb1.J0017 as tb1_J0017"
        selstr &= ",tb1.J0018 as tb1_J0018"
        selstr &= ",tb1.J0019 as tb1_J0019"
        selstr &= ",tb1.J0021 as tb1_J0021"
        selstr &= ",tb1.J0022 as tb1_J0022"
        selstr &= ",tb1.J0023 as tb1_J0023"
        selstr &= ",tb1.J0029 as tb1_J0029"
        selstr &= ",tb1.J0025 as tb1_J0025"
        selstr &= ",tb1.J0026 as tb1_J0026"
        selstr &= ",tb1.J0027 as tb1_J0027"
        selstr &= ",tb1.J0028 as tb1_J0028"
        selstr &= ",tb1.J0031 as tb1_J0031"
        selstr &= ",tb1.J0032 as tb1_J0032"
        selstr &= ",tb1.J0033 as tb1_J0033"
        selstr &= ",tb1.J0039 as tb1_J0039"
        selstr &= ",tb1.J0035 as tb1_J0035"
        selstr &= ",tb1.J0036 as tb1_J0036"
        selstr &= ",tb1.J0037 as tb1_J0037"
        selstr &= ",tb1.J0038 as tb1_J0038"
        selstr &= ",tb1.J0041 as tb1_J0041"
        selstr &= ",tb1.J0042 as tb1_J0042"
        selstr &= ",tb1.J0043 as tb1_J0043"
        selstr &= ",tb1.J0049 as tb1_J0049"
        selstr &= ",tb1.J0045 as tb1_J0045"
        selstr &= ",tb1.J0046 as tb1_J0046"
        selstr &= ",tb1.J0047 as tb1_J0047"
        selstr &= ",tb1.J0048 as tb1_J0048"
        selstr &= ",tb1.J0051 as tb1_J0051"
        selstr &= ",tb1.J0052 as tb1_J0052"
        selstr &= ",tb1.J0053 as tb1_J0053"
        selstr &= ",tb1.J0059 as tb1_J0059"
        selstr &= ",tb1.J0055 as tb1_J0055"
        selstr &= ",tb1.J0056 as tb1_J0056"
        selstr &= ",tb1.J0057 as tb1_J0057"
        selstr &= ",tb1.J0058 as tb1_J0058"
        selstr &= ",tb1.J0061 as tb1_J0061"
        selstr &= ",tb1.J0062 as tb1_J0062"

        selstr &= ",tb1.J0071 as tb1_J0071"
        selstr &= ",tb1.J0072 as tb1_J0072"
        selstr &= ",tb1.J0073 as tb1_J0073"
        selstr &= ",tb1.J0075 as tb1_J0075"
        selstr &= ",tb1.J0076 as tb1_J0076"
        selstr &= ",tb1.J0078 as tb1_J0078"
        selstr &= ",tb1.J0079 as tb1_J0079"
        selstr &= ",tb1.J0081 as tb1_J0081"
        selstr &= ",tb1.J0082 as tb1_J0082"
        selstr &= ",tb1.J0083 as tb1_J0083"
        selstr &= ",tb1.J0085 as tb1_J0085"
        selstr &= ",tb1.J0086 as tb1_J0086"
        selstr &= ",tb1.J0088 as tb1_J0088"
        selstr &= ",tb1.J0089 as tb1_J0089"
        selstr &= ",tb1.J0091 as tb1_J0091"
        selstr &= ",tb1.J0092 as tb1_J0092"
        selstr &= ",tb1.J0093 as tb1_J0093"
        selstr &= ",tb1.J0095 as tb1_J0095"
        selstr &= ",tb1.J0096 as tb1_J0096"
        selstr &= ",tb1.J0098 as tb1_J0098"
        selstr &= ",tb1.J0099 as tb1_J0099"
        selstr &= ",tb1.J0101 as tb1_J0101"
        selstr &= ",tb1.J0102 as tb1_J0102"
        selstr &= ",tb1.J0103 as tb1_J0103"
        selstr &= ",tb1.J0105 as tb1_J0105"
        selstr &= ",tb1.J0106 as tb1_J0106"
        selstr &= ",tb1.J0108 as tb1_J0108"
        selstr &= ",tb1.J0109 as tb1_J0109"
        selstr &= ",tb1.J0111 as tb1_J0111"
        selstr &= ",tb1.J0112 as tb1_J0112"
        selstr &= ",tb1.J0113 as tb1_J0113"
        selstr &= ",tb1.J0115 as tb1_J0115"
        selstr &= ",tb1.J0116 as tb1_J0116"
        selstr &= ",tb1.J0118 as tb1_J0118"
        selstr &= ",tb1.J0119 as tb1_J0119"
        selstr &= ",tb1.J0121 as tb1_J0121"
        selstr &= ",tb1.J0122 as tb1_J0122"

        selstr &= ",tb1.J0131 as tb1_J0131"
        selstr &= ",tb1.J0132 as tb1_J0132"
        selstr &= ",tb1.J0133 as tb1_J0133"
        selstr &= ",tb1.J0139 as tb1_J0139"
        selstr &= ",tb1.J0135 as tb1_J0135"
        selstr &= ",tb1.J0136 as tb1_J0136"
        selstr &= ",tb1.J0137 as tb1_J0137"
        selstr &= ",tb1.J0138 as tb1_J0138"
        selstr &= ",tb1.J0141 as tb1_J0141"
        selstr &= ",tb1.J0142 as tb1_J0142"
        selstr &= ",tb1.J0143 as tb1_J0143"
        selstr &= ",tb1.J0149 as tb1_J0149"
        selstr &= ",tb1.J0145 as tb1_J0145"
        selstr &= ",tb1.J0146 as tb1_J0146"
        selstr &= ",tb1.J0147 as tb1_J0147"
        selstr &= ",tb1.J0148 as tb1_J0148"
        selstr &= ",tb1.J0151 as tb1_J0151"
        selstr &= ",tb1.J0152 as tb1_J0152"

        selstr &= ",tb1.J0161 as tb1_J0161"
        selstr &= ",tb1.J0162 as tb1_J0162"
        selstr &= ",tb1.J0163 as tb1_J0163"
        selstr &= ",tb1.J0165 as tb1_J0165"
        selstr &= ",tb1.J0166 as tb1_J0166"
        selstr &= ",tb1.J0167 as tb1_J0167"
        selstr &= ",tb1.J0168 as tb1_J0168"
        selstr &= ",tb1.J0169 as tb1_J0169"
        selstr &= ",tb1.J0171 as tb1_J0171"
        selstr &= ",tb1.J0172 as tb1_J0172"
        selstr &= ",tb1.J0173 as tb1_J0173"
        selstr &= ",tb1.J0175 as tb1_J0175"
        selstr &= ",tb1.J0176 as tb1_J0176"
        selstr &= ",tb1.J0177 as tb1_J0177"
        selstr &= ",tb1.J0178 as tb1_J0178"
        selstr &= ",tb1.J0179 as tb1_J0179"
        selstr &= ",tb1.J0181 as tb1_J0181"
        selstr &= ",tb1.J0182 as tb1_J0182"

        selstr &= ",tb1.J0191 as tb1_J0191"
        selstr &= ",tb1.J0192 as tb1_J0192"
        selstr &= ",tb1.J0193 as tb1_J0193"
        selstr &= ",tb1.J0001 as tb1_J0001"

        ' Correlated lookup of the insurer name. It yields null when no master row matches, and
        ' the database raises an error if more than one row matches.
        selstr &= ",(select HNM from 保険者マスタ where " & _
                    " TCD=tb1.TCD " & _
                    " and " & _
                    " HCD=tb1.HCD) as HNAME"

        ' Constant columns hold cm.GetWareki's result with spaces removed, for the fiscal year and
        ' for each of the next five years.
        selstr &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        selstr &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        selstr &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        selstr &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        selstr &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        selstr &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' The same conversion is applied to each of the five years before the fiscal year.
        selstr &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        selstr &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        selstr &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        selstr &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        selstr &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        selstr &= ", hm1.TNM as hm1_TNM"
        selstr &= ", hm1.HNM as hm1_HNM"
        selstr &= ", tm1.TNM as tm1_TNM"
        ' A positive oldhcd is shown in place of hcd, padded to three digits. For example, oldhcd
        ' 5 gives "005", and oldhcd 0 falls back to hcd.
        selstr &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        selstr &= ", jm1.印刷F as jm1_印刷F"

        selstr &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time part is formatted as 24-hour text, for example 14:05:09.
        selstr &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' The three era rows correspond to the fiscal year, the processing month and the stuki
        ' date, joined below.
        selstr &= ", gm1.GENGO as gm1_GENGO"
        selstr &= ", gm1.SDATE as gm1_SDATE"
        selstr &= ", gm2.GENGO as gm2_GENGO"
        selstr &= ", gm2.SDATE as gm2_SDATE"
        selstr &= ", gm3.GENGO as gm3_GENGO"
        selstr &= ", gm3.SDATE as gm3_SDATE"

        Dim stukidt As Date
        ' And binds tighter than Or, so insurer 1 to 299, 0 or 999 moves back three months from
        ' the processing month, and any other insurer moves back two. For example, insurer 150
        ' gives month minus 3, and insurer 400 gives month minus 2.
        stukidt = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Inserted using the default Date-to-string conversion, so its text format follows the
        ' server culture.
        selstr &= ",'" & stukidt & "' as stuki"

        selstr &= " from JISY091 as tb1"

        selstr &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & _
                    " hm1.HCD = tb1.HCD"

        selstr &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column makes the status rows distinct. Only DIV 'J' rows
        ' join, and several distinct rows for one key repeat the tb1 row once for each.
        selstr &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each era join compares yyyyMMdd strings against SDATE and EDATE. If no era covers the
        ' date, the era columns are null, and overlapping eras would repeat rows.
        selstr &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        selstr &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        selstr &= " left join GENGO as gm3 on gm3.SDATE <= '" & stukidt.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stukidt.ToString("yyyyMMdd") & "'"

        ' When gikbn1 is 0, only the requested insurer is selected. When it is 1, every insurer
        ' flagged SEL = 1 in the master is selected. With any other value no row qualifies. In
        ' every case HCD must also fall between 300 and 887.
        selstr &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                  " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                  "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or " & _
                  "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " & _
                  " and  tb1.HCD between 300 and 887"

        ' Ordering by insurer code sets the sequence in which the report receives its rows.
        selstr &= " order by tb1.hcd"

        selstr &= ";"

        Return selstr
    End Function
    ''' <summary>
    ''' Writes an inline script that shows both texts in one alert, separated by a line break.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String

        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters, so a message containing an
        ' apostrophe cannot end the alert string early.
        msg &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg &= "</script>"

        Response.Write(msg)

    End Sub
End Class
