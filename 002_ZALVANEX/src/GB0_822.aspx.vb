' Streams a PDF report for the insurer or prefecture held in the session. Page_Load copies the
' session's ClsCommon.Param_Struct into page fields and then builds the query with Sql_Select_Set,
' which reads those fields, so the copying must come first. It runs the query through OdbcDbIf and
' binds the first result table to the local report GB0印822.rdlc. It then writes the rendered bytes
' as the whole response. Any failure other than the ThreadAbortException raised when the response
' ends is shown to the user as a JavaScript alert by JMsgBox.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security.AntiXss
Imports System.Data.Odbc

Public Class GB0印822
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are filled from the session on every load, because the page object is created
    ''' again for each request.
    ''' </summary>
    Dim guserid As String           'ユーザーid
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer   '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer      '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer               ' div
    Dim gmenu As String

    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, so the array holds nine slots, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon                         'クラス
    Dim pm As New ClsCommon.Param_Struct         'パラメータ用構造体

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim ds As DataSet
        Dim Sql As String

        ' A missing Param means the session has expired. No Param is stored before
        ' redirecting, so the next request also goes back to the login page.
        If Session("Param") Is Nothing Then
            Session.Remove("Param")
            '再ログイン
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' If the session holds an object of another type, CType throws InvalidCastException
            ' here, outside the Try block below.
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

        ' Builds a key from fixed-width parts. Example: year 2023, month April 2023, prefecture 5,
        ' insurer 12 and div 1 give "2023" & "202304" & "05" & "012" & "01" = "20232023040501201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim strSource As String
        ' MapPath of the application root with a trailing slash, so adding the report file name
        ' below gives a physical path in the application folder.
        strSource = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim Mydb As New OdbcDbIf

        With Mydb


            ds = New DataSet("DataSet1")

            Dim rds As New Microsoft.Reporting.WebForms.ReportDataSource()

            ' The SQL is built before connecting, and it embeds the g-fields copied above.
            Sql = Sql_Select_Set()


            Try
                'DBオープン
                .Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

                '問題も同時に取得
                ds = .ExecuteSql3(Sql, -1)


                ' Reset clears any earlier report definition and data sources, so only the path
                ' and the one source set below are used.
                ReportViewer1.Reset()
                ReportViewer1.LocalReport.ReportPath = strSource + "GB0印822.rdlc"

                'データセット名と、ソースを設定します
                rds.Name = "DataSet1"
                ' Column names in this table are the tbX_/hmX_ aliases from Sql_Select_Set, which
                ' the report's fields refer to.
                rds.Value = ds.Tables(0)

                ReportViewer1.LocalReport.DataSources.Add(rds)

                'PDFファイルの生成
                Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)


                'クライアントへの書き出し
                Response.ContentType = "Application/pdf" 'ポップアップの表示
                Response.BinaryWrite(bytes)

                'データセットを開放
                ds.Dispose()

                rds = Nothing

                ' In classic ASP.NET, Response.End throws ThreadAbortException. The empty Catch
                ' below swallows it so that it is not reported as an error, and Finally still
                ' disconnects.
                Response.End() 'メッセージは無視

            Catch ex As Threading.ThreadAbortException   'response.end例外
            Catch ex As Exception
                ' Writes an alert script into the response. Finally still runs and closes the
                ' connection after Exit Sub.
                JMsgBox("Page_Load", ex.Message)
                Exit Sub
            Finally
                'DBクローズ
                .Disconnect()
            End Try
        End With


    End Sub

    ''' <summary>
    ''' Returns one SELECT statement. Every column gets an alias prefixed by its table alias, so
    ''' same-named columns such as hm1.TNM and tm1.TNM stay distinct in the result.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim SqlSelect As String = "select "
        'tb1
        SqlSelect += " tb1.TUKI as tb1_TUKI"
        SqlSelect += ",tb1.NENDO as tb1_NENDO"
        SqlSelect += ",tb1.TCD as tb1_TCD"
        SqlSelect += ",tb1.HCD as tb1_HCD"
        SqlSelect += ",tb1.G0B096 as tb1_G0B096"
        SqlSelect += ",tb1.G0B097 as tb1_G0B097"
        SqlSelect += ",tb1.G0B098 as tb1_G0B098"
        SqlSelect += ",tb1.G0B099 as tb1_G0B099"
        SqlSelect += ",tb1.G0B100 as tb1_G0B100"
        SqlSelect += ",tb1.G0B101 as tb1_G0B101"
        SqlSelect += ",tb1.G0B102 as tb1_G0B102"
        SqlSelect += ",tb1.G0B103 as tb1_G0B103"
        SqlSelect += ",tb1.G0B104 as tb1_G0B104"
        SqlSelect += ",tb1.G0B105 as tb1_G0B105"
        SqlSelect += ",tb1.G0B106 as tb1_G0B106"
        SqlSelect += ",tb1.G0B107 as tb1_G0B107"
        SqlSelect += ",tb1.G0B108 as tb1_G0B108"
        SqlSelect += ",tb1.G0B109 as tb1_G0B109"
        SqlSelect += ",tb1.G0B110 as tb1_G0B110"
        SqlSelect += ",tb1.G0B111 as tb1_G0B111"
        SqlSelect += ",tb1.G0B112 as tb1_G0B112"
        SqlSelect += ",tb1.G0B113 as tb1_G0B113"
        SqlSelect += ",tb1.G0B114 as tb1_G0B114"
        SqlSelect += ",tb1.G0B115 as tb1_G0B115"
        SqlSelect += ",tb1.G0B116 as tb1_G0B116"
        SqlSelect += ",tb1.G0B117 as tb1_G0B117"
        SqlSelect += ",tb1.G0B118 as tb1_G0B118"
        SqlSelect += ",tb1.G0B119 as tb1_G0B119"
        SqlSelect += ",tb1.G0B120 as tb1_G0B120"
        SqlSelect += ",tb1.G0B121 as tb1_G0B121"
        SqlSelect += ",tb1.G0B122 as tb1_G0B122"
        SqlSelect += ",tb1.G0B123 as tb1_G0B123"
        SqlSelect += ",tb1.G0B124 as tb1_G0B124"
        SqlSelect += ",tb1.G0B125 as tb1_G0B125"
        SqlSelect += ",tb1.G0B126 as tb1_G0B126"
        SqlSelect += ",tb1.G0B127 as tb1_G0B127"
        SqlSelect += ",tb1.G0B128 as tb1_G0B128"
        SqlSelect += ",tb1.G0B129 as tb1_G0B129"
        SqlSelect += ",tb1.G0B130 as tb1_G0B130"
        SqlSelect += ",tb1.G0B131 as tb1_G0B131"
        SqlSelect += ",tb1.G0B132 as tb1_G0B132"
        SqlSelect += ",tb1.G0B133 as tb1_G0B133"
        SqlSelect += ",tb1.G0B134 as tb1_G0B134"
        SqlSelect += ",tb1.G0B135 as tb1_G0B135"
        SqlSelect += ",tb1.G0B136 as tb1_G0B136"
        SqlSelect += ",tb1.G0B137 as tb1_G0B137"
        SqlSelect += ",tb1.G0B138 as tb1_G0B138"
        SqlSelect += ",tb1.G0B159 as tb1_G0B159"
        SqlSelect += ",tb1.G0B160 as tb1_G0B160"
        SqlSelect += ",tb1.G0B161 as tb1_G0B161"
        SqlSelect += ",tb1.G0B162 as tb1_G0B162"
        SqlSelect += ",tb1.G0B163 as tb1_G0B163"
        SqlSelect += ",tb1.G0B139 as tb1_G0B139"
        SqlSelect += ",tb1.G0B140 as tb1_G0B140"
        SqlSelect += ",tb1.G0B141 as tb1_G0B141"
        SqlSelect += ",tb1.G0B142 as tb1_G0B142"
        SqlSelect += ",tb1.G0B143 as tb1_G0B143"
        SqlSelect += ",tb1.GYB7_1 as tb1_GYB7_1"
        SqlSelect += ",tb1.GYB7_2 as tb1_GYB7_2"
        SqlSelect += ",tb1.GYB8_1 as tb1_GYB8_1"
        SqlSelect += ",tb1.GYB8_2 as tb1_GYB8_2"
        SqlSelect += ",tb1.GYB9_1 as tb1_GYB9_1"
        SqlSelect += ",tb1.G0B180 as tb1_G0B180"
        SqlSelect += ",tb1.G0B181 as tb1_G0B181"
        SqlSelect += ",tb1.G0B182 as tb1_G0B182"
        SqlSelect += ",tb1.RITU01 as tb1_RITU01"
        SqlSelect += ",tb1.RITU02 as tb1_RITU02"
        SqlSelect += ",tb1.RITU03 as tb1_RITU03"
        SqlSelect += ",tb1.MSG101 as tb1_MSG101"
        SqlSelect += ",tb1.MSG102 as tb1_MSG102"
        SqlSelect += ",tb1.MSG103 as tb1_MSG103"
        'tb2
        SqlSelect += ",tb2.G0B278 as tb2_G0B278"
        SqlSelect += ",tb2.G0B279 as tb2_G0B279"
        SqlSelect += ",tb2.G0B280 as tb2_G0B280"
        SqlSelect += ",tb2.G0B281 as tb2_G0B281"
        SqlSelect += ",tb2.G0B282 as tb2_G0B282"
        SqlSelect += ",tb2.G0B283 as tb2_G0B283"
        SqlSelect += ",tb2.G0B284 as tb2_G0B284"
        SqlSelect += ",tb2.G0B285 as tb2_G0B285"
        SqlSelect += ",tb2.G0B286 as tb2_G0B286"
        SqlSelect += ",tb2.G0B287 as tb2_G0B287"
        SqlSelect += ",tb2.G0B288 as tb2_G0B288"
        'hm1
        SqlSelect += ", hm1.TNM as hm1_TNM"
        SqlSelect += ", hm1.HNM as hm1_HNM"
        'tm1
        SqlSelect += ", tm1.TNM as tm1_TNM"
        'hm1
        SqlSelect += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        'jm1
        SqlSelect += ", jm1.印刷F as jm1_印刷F"
        SqlSelect += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SqlSelect += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        'sm1
        SqlSelect += ", sm1.NAME as sm1_NAME"
        'gm1
        SqlSelect += ", gm1.GENGO as gm1_GENGO"
        SqlSelect += ", gm1.SDATE as gm1_SDATE"
        'gm2
        SqlSelect += ", gm2.GENGO as gm2_GENGO"
        SqlSelect += ", gm2.SDATE as gm2_SDATE"
        'from
        SqlSelect += " from GETUB0 as tb1"
        ' Inner join: a GETUB0 row is kept only when GETUB02 has a row with the same TCD, HCD,
        ' NENDO and TUKI.
        SqlSelect += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        SqlSelect += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SqlSelect += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' GROUP BY over all selected columns removes exact duplicate rows. The DIV='G' test is in
        ' the ON clause, so rows with other DIV values do not remove tb1 rows. If several distinct
        ' G rows share a key, each tb1 row is repeated once for each of them.
        SqlSelect += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator row with SCD=1 and DIV='B' is joined.
        SqlSelect += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' Picks the GENGO row whose SDATE-EDATE range contains the year date. The dates compare as
        ' yyyyMMdd text, which sorts in date order. The join does not reference tb1, so every
        ' matching GENGO row pairs with every tb1 row.
        SqlSelect += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same lookup as gm1, but for the month date.
        SqlSelect += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        'where
        SqlSelect += " " &
               " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
               " and  tb1.TUKI = " & " '" & gﾈﾝｹﾞﾂ & "' " &
               " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
               "  and  tb1.HCD between 300 and 887" &
               "  and  (( " & gikbn1.ToString() & " = 0" &
               "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" &
                "  or  ( " & gikbn1.ToString() & "= 1 " &
               " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD" &
                                " and HCD = tb1.HCD) " &
               " = 1))"

        ' Sorting by prefecture and then insurer code fixes the order of the report's rows.
        SqlSelect += " order by tb1.tcd, tb1.hcd"
        SqlSelect += ";"

        ' Returns the result by assigning it to the function name.
        Sql_Select_Set = SqlSelect
    End Function

    ''' <summary>
    ''' Shows two messages in one browser alert. JavaScriptStringEncode escapes quotes and control
    ''' characters, so a message cannot end the string literal. The \n stays inside the literal and
    ''' becomes a line break in the alert.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim buff As String = "<script language=javascript>"
        buff += "alert('" & HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        buff += "</script>"
        Response.Write(buff)
    End Sub
End Class
