' Builds one PDF report per request: Page_Load takes the caller's settings from the Param_Struct
' held in session, asks Sql_Select_Set for a single query string that reads those settings from
' the page fields, and runs it over an ODBC connection. The first result table is bound as
' "DataSet1" to the local RDLC report, which is rendered to PDF bytes and written straight to the
' response. Other errors are shown as a browser alert through JMsgBox. The fields must be filled
' from the session before Sql_Select_Set is called.
Imports System.IO                       'MemoryStream
Imports System.Drawing.Bitmap           'Bitmap
Imports System.Drawing.Imaging          'ImageFormat
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class HT022印22
    Inherits System.Web.UI.Page

    Dim guserid As String                   ' ﾕｰｻﾞ- ID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer           ' ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer             ' ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    Dim gﾈﾝｹﾞﾂ As Date                      ' ﾈﾝｹﾞﾂ
    Dim gﾈﾝﾄﾞ As Date                      ' ﾈﾝﾄﾞ
    Dim gdiv As Integer                     ' I:印刷ｵﾌﾟｼｮﾝ設定 Y:帳票保存 K:帳票再印刷
    Dim gmenu As String                     ' 選択されたﾒﾆｭｰ
    Dim gikbn1 As Integer                   ' ログイン時に使用する名称の表示件数  0:管理者名称  1:職員名称
    Dim gikbn2 As Integer                   ' ログイン時に使用する処理年月  0:常に当日日付を使用  1:処理年月を自動表示
    Dim gikbn3 As Integer                   ' ログイン時に使用する保険者  0:全保険者  1:個別保険者
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String                   ' チェック確認用
    Dim gupdchk(8) As String                ' 更新チェック用
    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response by throwing
            ' ThreadAbortException, so nothing below runs when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The session copy replaces the default pm, and lines below copy its members into page
            ' fields that Sql_Select_Set reads.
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
        ' Concatenates fixed-width digit groups, e.g. year 2023, month 2023-06, prefecture 5,
        ' insurer 12 and div 3 give "2023" + "202306" + "05" + "012" + "03" = "20232023060501203";
        ' a value wider than its format widens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")


        'Server.MapPath属性でﾛｰｶﾙのｴﾐｭﾚｰﾀのﾊﾟｽも変換する必要がある
        Dim strPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        ' Declared outside Try so the Finally block can release them whatever happens inside.
        Dim con As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rds As New ReportDataSource
        Dim cmdString As String


        cmdString = Sql_Select_Set()

        Try
            con.Connect("kokuho", "kokuho", "kokuho", -1)
            ' ds is replaced by the returned DataSet, so Finally disposes the result set rather
            ' than the empty one created above.
            ds = con.ExecuteSql3(cmdString, -1)

            ' Reset clears any earlier report definition and data sources, so only the one source
            ' added below is bound.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = strPath + "HT022印22.rdlc"

            ' The name must match the dataset name inside the RDLC file or rendering fails; only
            ' the first table of the result is used.
            rds.Name = "DataSet1"
            rds.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rds)

            'HTTP応答ストリーム
            Dim bytesArray As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytesArray)
            ' Response.End throws ThreadAbortException, which the empty Catch below swallows so a
            ' normal finish is not reported as an error; Finally still runs.
            Response.End()

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure is written into the page as an alert naming this method and the
            ' exception message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            '------------------------------------------------------------------
            'リソースの開放もする
            con.Disconnect()
            ds.Dispose()
            rds = Nothing
            '------------------------------------------------------------------
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT joining the five tables on NENDO, TCD and HCD, plus master, status and
    ''' era lookups; all filter values are written into the text, not passed as parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim cmdString As String = ""

        cmdString = "select "
        cmdString += " tb1.TCD as tb1_TCD"
        cmdString += ",tb1.HCD as tb1_HCD"
        cmdString += ",tb1.STUKI as tb1_STUKI"
        cmdString += ",tb1.ETUKI as tb1_ETUKI"
        cmdString += ",tb1.H0111 as tb1_H0111"
        cmdString += ",tb1.H0112 as tb1_H0112"
        cmdString += ",tb1.H0114 as tb1_H0114"
        cmdString += ",tb1.H0115 as tb1_H0115"
        cmdString += ",tb1.H0116 as tb1_H0116"
        cmdString += ",tb1.H0118 as tb1_H0118"
        cmdString += ",tb1.H0091 as tb1_H0091"
        cmdString += ",tb1.H0092 as tb1_H0092"
        cmdString += ",tb1.H0094 as tb1_H0094"
        cmdString += ",tb1.H0095 as tb1_H0095"
        cmdString += ",tb1.H0096 as tb1_H0096"
        cmdString += ",tb1.H0098 as tb1_H0098"
        cmdString += ",tb1.NENDO as tb1_NENDO"
        cmdString += ",tb2.H0694 as tb2_H0694"
        cmdString += ",tb2.H0695 as tb2_H0695"
        cmdString += ",tb2.H0697 as tb2_H0697"
        cmdString += ",tb2.H0698 as tb2_H0698"
        cmdString += ",tb2.H0699 as tb2_H0699"
        cmdString += ",tb2.H0674 as tb2_H0674"
        cmdString += ",tb2.H0675 as tb2_H0675"
        cmdString += ",tb2.H0677 as tb2_H0677"
        cmdString += ",tb2.H0678 as tb2_H0678"
        cmdString += ",tb2.H0679 as tb2_H0679"
        cmdString += ",tb2.H0676 as tb2_H0676"
        cmdString += ",tb2.H1101 as tb2_H1101"
        cmdString += ",tb2.H1102 as tb2_H1102"
        cmdString += ",tb2.H0696 as tb2_H0696"
        cmdString += ",tb2.H1111 as tb2_H1111"
        cmdString += ",tb2.H1112 as tb2_H1112"
        cmdString += ",tb3.H0724 as tb3_H0724"
        cmdString += ",tb3.H0725 as tb3_H0725"
        cmdString += ",tb3.H0727 as tb3_H0727"
        cmdString += ",tb3.H0728 as tb3_H0728"
        cmdString += ",tb3.H0729 as tb3_H0729"
        cmdString += ",tb3.H0704 as tb3_H0704"
        cmdString += ",tb3.H0705 as tb3_H0705"
        cmdString += ",tb3.H0707 as tb3_H0707"
        cmdString += ",tb3.H0708 as tb3_H0708"
        cmdString += ",tb3.H0709 as tb3_H0709"
        cmdString += ",tb3.H0706 as tb3_H0706"
        cmdString += ",tb3.H1121 as tb3_H1121"
        cmdString += ",tb3.H1122 as tb3_H1122"
        cmdString += ",tb3.H0726 as tb3_H0726"
        cmdString += ",tb3.H1131 as tb3_H1131"
        cmdString += ",tb3.H1132 as tb3_H1132"
        cmdString += ",tb4.H0754 as tb4_H0754"
        cmdString += ",tb4.H0755 as tb4_H0755"
        cmdString += ",tb4.H0756 as tb4_H0756"
        cmdString += ",tb4.H0757 as tb4_H0757"
        cmdString += ",tb4.H0758 as tb4_H0758"
        cmdString += ",tb4.H0759 as tb4_H0759"
        cmdString += ",tb4.H0734 as tb4_H0734"
        cmdString += ",tb4.H0735 as tb4_H0735"
        cmdString += ",tb4.H0736 as tb4_H0736"
        cmdString += ",tb4.H0737 as tb4_H0737"
        cmdString += ",tb4.H0738 as tb4_H0738"
        cmdString += ",tb4.H0739 as tb4_H0739"
        cmdString += ",tb4.H1141 as tb4_H1141"
        cmdString += ",tb4.H1142 as tb4_H1142"
        cmdString += ",tb4.H1151 as tb4_H1151"
        cmdString += ",tb4.H1152 as tb4_H1152"
        cmdString += ",tb5.H1061 as tb5_H1061"
        cmdString += ",tb5.H1062 as tb5_H1062"
        cmdString += ",tb5.H1063 as tb5_H1063"
        cmdString += ",tb5.H1071 as tb5_H1071"
        cmdString += ",tb5.H1072 as tb5_H1072"
        cmdString += ",tb5.H1073 as tb5_H1073"
        cmdString += ",tb5.H1081 as tb5_H1081"
        cmdString += ",tb5.H1082 as tb5_H1082"
        cmdString += ",tb5.H1083 as tb5_H1083"
        cmdString += ",tb5.H1084 as tb5_H1084"
        cmdString += ",tb5.H1085 as tb5_H1085"
        cmdString += ",tb5.H1086 as tb5_H1086"
        cmdString += ",tb5.H1087 as tb5_H1087"
        cmdString += ",tb5.H1088 as tb5_H1088"
        cmdString += ",tb5.H1091 as tb5_H1091"
        cmdString += ",tb5.H1092 as tb5_H1092"
        cmdString += ",tb5.H1093 as tb5_H1093"
        cmdString += ",tb5.H1094 as tb5_H1094"
        cmdString += ",tb5.H1095 as tb5_H1095"
        cmdString += ",tb5.H1096 as tb5_H1096"
        cmdString += ",tb5.H1097 as tb5_H1097"
        cmdString += ",tb5.H1098 as tb5_H1098"
        cmdString += ",tb5.H1161 as tb5_H1161"
        cmdString += ",tb5.H1171 as tb5_H1171"
        cmdString += ", hm1.TNM as hm1_TNM"
        cmdString += ", hm1.HNM as hm1_HNM"
        cmdString += ", tm1.TNM as tm1_TNM"
        ' Prints the insurer code as three digits, taking oldhcd when it is positive, e.g. oldhcd
        ' 0 and hcd 7 give "007".
        cmdString += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        cmdString += ", jm1.印刷F as jm1_印刷F"
        cmdString += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        cmdString += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Era year is the STUKI year minus the start year of the era that contains STUKI, plus
        ' one, e.g. 2023 in an era starting 2019 gives GENGO followed by "5".
        cmdString += ", gg1.GENGO || ltrim(to_char(to_number(to_char(tb1.STUKI,'yyyy'),'9999') - to_number(left(gg1.SDATE,4),'9999') + 1,'999')) as WarekiS" 'ADD 2023 0601 前元号の年度対応
        cmdString += ", gg2.GENGO || ltrim(to_char(to_number(to_char(tb1.ETUKI,'yyyy'),'9999') - to_number(left(gg2.SDATE,4),'9999') + 1,'999')) as WarekiE" 'ADD 2023 0601 前元号の年度対応
        cmdString += ", gm1.GENGO as gm1_GENGO"
        cmdString += ", gm1.SDATE as gm1_SDATE"
        cmdString += ", gm2.GENGO as gm2_GENGO"
        cmdString += ", gm2.SDATE as gm2_SDATE"
        cmdString += ", gm3.GENGO as gm3_GENGO"
        cmdString += ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so insurer 1 to 299, 0 or 999 steps back three months and any
        ' other steps back two, e.g. month 2023-06-01 gives 2023-03-01 for insurer 5 and
        ' 2023-04-01 for insurer 400.
        Dim s As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' s is inserted as text in the current culture's date format, so the report receives this
        ' column as a string.
        cmdString += ",'" & s & "' as stuki"
        cmdString += " from HENKT22 as tb1"
        ' Inner joins drop a tb1 row unless all four companion tables have a row with the same
        ' NENDO, TCD and HCD.
        cmdString += " inner join HENKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        cmdString += " inner join HENKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        cmdString += " inner join HENKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        cmdString += " inner join HENKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' Left joins keep the row when a master record is missing; the name columns are then null.
        cmdString += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        cmdString += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column removes exact duplicates; an HCD with several distinct
        ' 'K' status rows still repeats its report row once per status row.
        cmdString += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='K'"
        ' Era rows are found by comparing yyyyMMdd strings, which sort in date order because they
        ' are fixed-width digits; gm1 uses the fiscal year date, gm2 the processing month, gm3 the
        ' shifted date s.
        cmdString += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" 'MOD 2023 0228
        cmdString += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" 'MOD 2023 0228
        cmdString += " left join GENGO as gm3 on gm3.SDATE <= '" & s.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & s.ToString("yyyyMMdd") & "'" 'MOD 2023 0228
        cmdString += " left Join GENGO As gg1 On gg1.SDATE <= to_char(tb1.STUKI, 'yyyymmdd') AND gg1.EDATE >= to_char(tb1.STUKI, 'yyyymmdd')"
        cmdString += " left Join GENGO As gg2 On gg2.SDATE <= to_char(tb1.ETUKI, 'yyyymmdd') AND gg2.EDATE >= to_char(tb1.ETUKI, 'yyyymmdd')"

        ' With gikbn1 0 only the one selected insurer is read, and it must lie in 300 to 887 or no
        ' rows come back; with 1 every insurer in range whose master SEL is 1 is read; any other
        ' value matches nothing.
        cmdString += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                   & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                   & " and  tb1.HCD between 300 and 887 " _
                   & " and  ((" & " " & gikbn1.ToString() & " = 0 " _
                   & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" _
                   & " or (" & " " & gikbn1.ToString() & "= 1" & " " & " and " & "  " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD" & ") " & " = 1))"
        ' Report rows come out in insurer-code order.
        cmdString += " ORDER BY tb1.hcd "
        cmdString += ";"

        Return cmdString

    End Function

    ''' <summary>
    ''' JavaScriptStringEncode escapes quotes and line breaks in both texts so they stay inside the
    ''' alert string; the "\n" between them is a JavaScript escape that shows them on two lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strScript As String
        strScript = "<script language=javascript>"
        strScript += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strScript += "<" & "/script>"
        Response.Write(strScript)
    End Sub

End Class
