' Turns the query parameters held in session into a PDF report sent straight to the browser.
' Page_Load copies the session parameter structure into page fields. Sql_Select_Set then builds
' one SELECT statement from those fields, against JISY061 joined with master, status and era
' tables. The first result table is bound to the local report J0501印.rdlc and rendered as PDF
' bytes. Errors, except the thread abort raised by Response.End, reach the user as a JavaScript
' alert written by JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Web

Public Class J0501印
    Inherits System.Web.UI.Page

    Dim guserid As String

    ''' <summary>
    ''' Filled from session on each load. Sql_Select_Set puts both values into the WHERE clause as
    ''' bare numbers, so it must run only after Page_Load has set them.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝﾄﾞ drives the NENDO filter, the Wareki labels and the gm1 era join. gﾈﾝｹﾞﾂ drives the gm2
    ''' era join and the derived stuki date.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ As DateTime
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' gikbn1 picks the insurer filter in the WHERE clause: 0 matches HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
    ''' and 1 matches every insurer whose SEL is 1. Any other value satisfies neither branch, so no
    ''' rows come back.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon

    ' パラメタ受渡し構造体の設定
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect(url) ends the response by default, so without session data none of the
        ' code below runs.
        If (Session("Param") Is Nothing) = True Then    ' セッション情報なし

            Response.Redirect("../KLKYO/login.aspx?mode=timeout")

        Else

            ' セッション情報を取得
            pm = Session("Param")

        End If

        'パラメタ取得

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

        ' For example, gﾈﾝﾄﾞ 2023-04-01, gﾈﾝｹﾞﾂ 2023-06-01, TCD 5, HCD 12 and gdiv 0 give "2023" &
        ' "202306" & "05" & "012" & "00" = "20232023060501200".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                        gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                        gdiv.ToString("d2")

        Dim strRptPath As String
        Dim tRptDs As ReportDataSource
        Dim tODBC As OdbcDbIf
        Dim tDs As DataSet
        Dim sSQL As String

        ' Maps the application root, so the .rdlc file is looked up in that folder.
        strRptPath = HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
        tODBC = New OdbcDbIf
        tDs = New DataSet("DataSet1")
        tRptDs = New ReportDataSource
        sSQL = Sql_Select_Set()

        ' データ取得
        Try

            'データベース接続
            tODBC.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            ' Only the first table of the returned DataSet is used below.
            tDs = tODBC.ExecuteSql3(sSQL, -1)

            ' すべてのリージョンのレポートデータソースをクリアする 
            ReportViewer1.Reset()

            ' レポートの設定
            ' レポート定義ファイルを配置するフォルダを指定します。
            ReportViewer1.LocalReport.ReportPath = strRptPath + "J0501印.rdlc"

            ' データソースの設定
            tRptDs.Name = "DataSet1"                            ' rdlcの設計時につけていた名前
            ' The name "DataSet1" set above must match the dataset name inside the rdlc, or the
            ' report finds no data.
            tRptDs.Value = tDs.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(tRptDs)

            ' バイナリデータの変換とブラウザー出力
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing
            Dim streamids As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Passing Nothing as device info uses the default PDF settings. The ByRef variables
            ' above receive the MIME type, encoding, extension, stream ids and warnings.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' Response.End stops the page by throwing ThreadAbortException. The empty catch below
            ' absorbs it so a finished PDF is not reported as an error, and Finally still
            ' disconnects.
            Response.End()

            tDs.Dispose()
            tRptDs = Nothing

        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception

            ' Any other failure, from connecting through rendering, is shown as an alert with the
            ' method name and the exception message.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on every path, including the abort from Response.End.
            tODBC.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the whole statement as one string with every parameter embedded as a literal.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sql As String = ""

        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0013 as tb1_J0013"
        sql += ",tb1.J0016 as tb1_J0016"
        sql += ",tb1.J0021 as tb1_J0021"
        sql += ",tb1.J0022 as tb1_J0022"
        sql += ",tb1.J0023 as tb1_J0023"
        sql += ",tb1.J0026 as tb1_J0026"
        sql += ",tb1.J0032 as tb1_J0032"
        sql += ",tb1.J0042 as tb1_J0042"
        sql += ",tb1.J0051 as tb1_J0051"
        sql += ",tb1.J0052 as tb1_J0052"
        sql += ",tb1.J0053 as tb1_J0053"
        sql += ",tb1.J0056 as tb1_J0056"
        sql += ",tb1.J0061 as tb1_J0061"
        sql += ",tb1.J0062 as tb1_J0062"
        sql += ",tb1.J0063 as tb1_J0063"
        sql += ",tb1.J0066 as tb1_J0066"
        sql += ",tb1.J0071 as tb1_J0071"
        sql += ",tb1.J0072 as tb1_J0072"
        sql += ",tb1.J0073 as tb1_J0073"
        sql += ",tb1.J0076 as tb1_J0076"
        sql += ",tb1.J0081 as tb1_J0081"
        sql += ",tb1.J0082 as tb1_J0082"
        sql += ",tb1.J0083 as tb1_J0083"
        sql += ",tb1.J0086 as tb1_J0086"
        sql += ",tb1.J0091 as tb1_J0091"
        sql += ",tb1.J0092 as tb1_J0092"
        sql += ",tb1.J0093 as tb1_J0093"
        sql += ",tb1.J0096 as tb1_J0096"
        sql += ",tb1.J0101 as tb1_J0101"
        sql += ",tb1.J0102 as tb1_J0102"
        sql += ",tb1.J0103 as tb1_J0103"
        sql += ",tb1.J0106 as tb1_J0106"
        sql += ",tb1.J0111 as tb1_J0111"
        sql += ",tb1.J0112 as tb1_J0112"
        sql += ",tb1.J0113 as tb1_J0113"
        sql += ",tb1.J0114 as tb1_J0114"
        sql += ",tb1.J0115 as tb1_J0115"
        sql += ",tb1.J0121 as tb1_J0121"
        sql += ",tb1.J0122 as tb1_J0122"
        sql += ",tb1.J0123 as tb1_J0123"
        sql += ",tb1.J0124 as tb1_J0124"
        sql += ",tb1.J0125 as tb1_J0125"
        sql += ",tb1.J0132 as tb1_J0132"
        sql += ",tb1.J0142 as tb1_J0142"
        sql += ",tb1.J0151 as tb1_J0151"
        sql += ",tb1.J0152 as tb1_J0152"
        sql += ",tb1.J0153 as tb1_J0153"
        sql += ",tb1.J0154 as tb1_J0154"
        sql += ",tb1.J0155 as tb1_J0155"
        sql += ",tb1.J0161 as tb1_J0161"
        sql += ",tb1.J0162 as tb1_J0162"
        sql += ",tb1.J0163 as tb1_J0163"
        sql += ",tb1.J0164 as tb1_J0164"
        sql += ",tb1.J0165 as tb1_J0165"
        sql += ",tb1.J0171 as tb1_J0171"
        sql += ",tb1.J0172 as tb1_J0172"
        sql += ",tb1.J0173 as tb1_J0173"
        sql += ",tb1.J0174 as tb1_J0174"
        sql += ",tb1.J0175 as tb1_J0175"
        sql += ",tb1.J0181 as tb1_J0181"
        sql += ",tb1.J0182 as tb1_J0182"
        sql += ",tb1.J0183 as tb1_J0183"
        sql += ",tb1.J0184 as tb1_J0184"
        sql += ",tb1.J0185 as tb1_J0185"
        sql += ",tb1.J0191 as tb1_J0191"
        sql += ",tb1.J0192 as tb1_J0192"
        sql += ",tb1.J0193 as tb1_J0193"
        sql += ",tb1.J0194 as tb1_J0194"
        sql += ",tb1.J0195 as tb1_J0195"
        sql += ",tb1.J0201 as tb1_J0201"
        sql += ",tb1.J0202 as tb1_J0202"
        sql += ",tb1.J0203 as tb1_J0203"
        sql += ",tb1.J0204 as tb1_J0204"
        sql += ",tb1.J0205 as tb1_J0205"
        'データリストに名前を追加
        sql += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        '暦対応
        sql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki and Wareki1–5 hold cm.GetWareki for gﾈﾝﾄﾞ and the five following years, and
        ' Wareki01–05 for the five preceding years. Spaces are stripped, and each is returned as a
        ' constant column on every row.
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and otherwise hcd, zero-padded to three digits; for
        ' example, 45 becomes '045'.
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql += ", jm1.印刷F as jm1_印刷F"
        sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as text in 24-hour HH:MI:SS form.
        sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 come from the GENGO joins below. Each takes the era row whose
        ' SDATE–EDATE range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ or wStuki respectively, compared as yyyyMMdd
        ' strings.
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so the condition is HCD 1–299, 0 or 999. Those numbers use
        ' three months before gﾈﾝｹﾞﾂ; all others use two. With gﾈﾝｹﾞﾂ 2023-06-01, HCD 100 gives
        ' 2023-03-01 and HCD 350 gives 2023-04-01.
        Dim wStuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is embedded through the default DateTime-to-string conversion, so its text
        ' follows the current culture.
        sql += ",'" & wStuki & "' as stuki"

        ' From
        sql += " from JISY061 as tb1"
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on all seven columns collapses only identical status rows. Rows that differ in
        ' 印刷F or the check date or time still each join, and only DIV 'J' rows take part. As a
        ' left join, tb1 rows without status remain, with null status columns.
        sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '対応年度
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") &
            "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '処理年月
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") &
            "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '作問年月
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & wStuki.ToString("yyyyMMdd") &
            "' AND gm3.EDATE >= '" & wStuki.ToString("yyyyMMdd") & "'"

        ' Where
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' NENDO on the line above is compared with gﾈﾝﾄﾞ in its default string form, while TCD
        ' here is compared as a number.
        sql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sql += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' The literal gikbn1 value turns one of the two OR branches on.
        sql += " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        sql += " and   " & gikbn1.ToString & "= 1)) "
        ' This range applies in both gikbn1 modes, so with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside
        ' 300–887 the result is empty.
        sql += " and  tb1.HCD between 300 and 887 "
        sql += " and  tb1.DIV = 00"
        ' Rows reach the report ordered by insurer number.
        sql += " order by tb1.hcd"
        sql += ";"

        Return sql

    End Function

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String

        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and backslashes in both messages, so they stay
        ' inside the alert string; the literal \n shows them on two lines.
        msg += "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg += "<" & "/script>"
        Response.Write(msg)

    End Sub

End Class
