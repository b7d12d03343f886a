' Builds a PDF report from parameters held in the session and streams it straight back as the
' response. Page_Load copies the session's Param_Struct into page fields, then calls
' Sql_Select_Set, which reads those fields to build one SELECT statement, so the copying must come
' first. The query runs over ODBC, and its first result table is bound to the local RDLC report,
' rendered to PDF and written to the response. Other errors are reported through JMsgBox as a
' script alert, and the ODBC connection is closed in every case.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

''' <summary>
''' The fields are per-request copies of the session parameters, set in Page_Load and read by
''' Sql_Select_Set.
''' </summary>
Public Class J06012印
    Inherits System.Web.UI.Page
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Month date used for the gm2 era join and as the base from which stuki is derived.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Year date used in the NENDO filter, the Wareki columns and the gm1 era join.
    ''' </summary>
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
    Dim cm As New ClsCommon         '共用クラス
    ''' <summary>
    ''' Replaced by the session value in Page_Load; the New value only stands until then.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'パラメータデータ取得 
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ   '都道府県
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ       '保険者
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                  '年月日
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                    '年度
        gdiv = pm.gdiv                    'ユーザーのDIV
        gmenu = pm.gmenu                  'メニュー１,２,３
        gikbn1 = pm.gikbn1                '依拠区分の値１
        gikbn2 = pm.gikbn2                '依拠区分の値２
        gikbn3 = pm.gikbn3                '依拠区分の値３
        gskbn1 = pm.gskbn1                '所感区分の値１
        gskbn2 = pm.gskbn2                '所感区分の値２
        gskbn3 = pm.gskbn3                '所感区分の値３
        ' Concatenates fixed-width pieces; for example, year 2020, month 2021/03, prefecture 5,
        ' insurer 12 and div 1 give "2020" & "202103" & "05" & "012" & "01" = "20202021030501201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        ' レポート定義ファイルのパスを相対パスにする
        Dim reppath As String
        ' MapPath of the application root plus "/" yields the physical folder ending in a
        ' separator, so the RDLC file name can be appended directly.
        reppath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        ' The connection is opened inside the Try so that the Finally block disconnects it on
        ' success, on error and on Response.End.
        Dim OdbcDbIf As OdbcDbIf = New OdbcDbIf
        Dim Ds1 As DataSet = New DataSet("DataSet1")
        Dim rd As Microsoft.Reporting.WebForms.ReportDataSource = New ReportDataSource()
        Dim SqlCmd As String

        ' SELECT文生成
        SqlCmd = Sql_Select_Set()
        Try
            OdbcDbIf.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned DataSet is handed to the report.
            Ds1 = OdbcDbIf.ExecuteSql3(SqlCmd, -1)

            ' Reset clears any earlier report definition and data sources before the path is set
            ' and DataSet1 is added.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = reppath & "J06012印.rdlc"

            ' This name must match the dataset name that the RDLC file expects, or the report
            ' finds no data.
            rd.Name = "DataSet1"
            rd.Value = Ds1.Tables(0)

            'PDFファイルへレンダーし表示
            ReportViewer1.LocalReport.DataSources.Add(rd)
            Dim bytesPDFStream As Byte()
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim fileNameExtension As String = Nothing
            Dim streams As String() = Nothing
            Dim warnings As Warning() = Nothing
            ' Render with a null device-info string and the "PDF" format returns the whole
            ' document as one byte array; the ByRef arguments receive the MIME type, encoding,
            ' extension, stream names and warnings.
            bytesPDFStream = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, fileNameExtension, streams, warnings)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytesPDFStream)
            ' Response.End stops the request by raising ThreadAbortException, which the first
            ' Catch below absorbs; the Finally block still runs.
            Response.End()
            Ds1.Dispose()
            rd = Nothing

        Catch ex As System.Threading.ThreadAbortException
            '  レスポンス終了時に例外発生しますが処理不要
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            OdbcDbIf.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT that joins JISY07011 (tb1) to JISY07012 (tb2) on their four key columns
    ''' and adds master names, era labels, era rows and stuki. All parameter values are inlined as
    ''' literals taken from the page fields, so this must run after Page_Load has set them.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sqlstr As String = ""

        'SELECT
        sqlstr = sqlstr & "select "

        sqlstr = sqlstr & " tb1.NENDO as tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD as tb1_TCD"
        sqlstr = sqlstr & ",tb1.HCD as tb1_HCD"

        sqlstr = sqlstr & ",tb1.J2021 as tb1_J2021"

        sqlstr = sqlstr & ",tb1.J2031 as tb1_J2031"


        sqlstr = sqlstr & ",tb1.J2201 as tb1_J2201"
        sqlstr = sqlstr & ",tb1.J2211 as tb1_J2211"
        sqlstr = sqlstr & ",tb1.J2205 as tb1_J2205"
        sqlstr = sqlstr & ",tb1.J2215 as tb1_J2215"
        sqlstr = sqlstr & ",tb1.J204001 as tb1_J204001"
        sqlstr = sqlstr & ",tb1.J204002 as tb1_J204002"
        sqlstr = sqlstr & ",tb1.J204003 as tb1_J204003"
        sqlstr = sqlstr & ",tb1.J204004 as tb1_J204004"
        sqlstr = sqlstr & ",tb1.J204005 as tb1_J204005"
        sqlstr = sqlstr & ",tb1.J204006 as tb1_J204006"
        sqlstr = sqlstr & ",tb1.J204007 as tb1_J204007"
        sqlstr = sqlstr & ",tb1.J204101 as tb1_J204101"
        sqlstr = sqlstr & ",tb1.J204102 as tb1_J204102"
        sqlstr = sqlstr & ",tb1.J204103 as tb1_J204103"
        sqlstr = sqlstr & ",tb1.J204104 as tb1_J204104"
        sqlstr = sqlstr & ",tb1.J204105 as tb1_J204105"
        sqlstr = sqlstr & ",tb1.J204106 as tb1_J204106"
        sqlstr = sqlstr & ",tb1.J204107 as tb1_J204107"
        sqlstr = sqlstr & ",tb1.J204401 as tb1_J204401"
        sqlstr = sqlstr & ",tb1.J204402 as tb1_J204402"
        sqlstr = sqlstr & ",tb1.J204403 as tb1_J204403"
        sqlstr = sqlstr & ",tb1.J204404 as tb1_J204404"
        sqlstr = sqlstr & ",tb1.J204405 as tb1_J204405"
        sqlstr = sqlstr & ",tb1.J204406 as tb1_J204406"
        sqlstr = sqlstr & ",tb1.J204407 as tb1_J204407"
        sqlstr = sqlstr & ",tb1.J204501 as tb1_J204501"
        sqlstr = sqlstr & ",tb1.J204502 as tb1_J204502"
        sqlstr = sqlstr & ",tb1.J204503 as tb1_J204503"
        sqlstr = sqlstr & ",tb1.J204504 as tb1_J204504"
        sqlstr = sqlstr & ",tb1.J204505 as tb1_J204505"
        sqlstr = sqlstr & ",tb1.J204506 as tb1_J204506"
        sqlstr = sqlstr & ",tb1.J204507 as tb1_J204507"

        sqlstr = sqlstr & ",tb2.J3021 as tb2_J3021"
        sqlstr = sqlstr & ",tb2.J3031 as tb2_J3031"
        sqlstr = sqlstr & ",tb2.J3201 as tb2_J3201"
        sqlstr = sqlstr & ",tb2.J3205 as tb2_J3205"
        sqlstr = sqlstr & ",tb2.J3211 as tb2_J3211"
        sqlstr = sqlstr & ",tb2.J3215 as tb2_J3215"
        sqlstr = sqlstr & ",tb2.J5211 as tb2_J5211"
        sqlstr = sqlstr & ",tb2.J5215 as tb2_J5215"
        sqlstr = sqlstr & ",tb2.J3191 as tb2_J3191"
        sqlstr = sqlstr & ",tb2.J5191 as tb2_J5191"
        sqlstr = sqlstr & ",tb2.J2191 as tb2_J2191"
        sqlstr = sqlstr & ",tb2.J304001 as tb2_J304001"
        sqlstr = sqlstr & ",tb2.J304002 as tb2_J304002"
        sqlstr = sqlstr & ",tb2.J304003 as tb2_J304003"
        sqlstr = sqlstr & ",tb2.J304004 as tb2_J304004"
        sqlstr = sqlstr & ",tb2.J304005 as tb2_J304005"
        sqlstr = sqlstr & ",tb2.J304006 as tb2_J304006"
        sqlstr = sqlstr & ",tb2.J304007 as tb2_J304007"
        sqlstr = sqlstr & ",tb2.J304101 as tb2_J304101"
        sqlstr = sqlstr & ",tb2.J304102 as tb2_J304102"
        sqlstr = sqlstr & ",tb2.J304103 as tb2_J304103"
        sqlstr = sqlstr & ",tb2.J304104 as tb2_J304104"
        sqlstr = sqlstr & ",tb2.J304105 as tb2_J304105"
        sqlstr = sqlstr & ",tb2.J304106 as tb2_J304106"
        sqlstr = sqlstr & ",tb2.J304107 as tb2_J304107"
        sqlstr = sqlstr & ",tb2.J304401 as tb2_J304401"
        sqlstr = sqlstr & ",tb2.J304402 as tb2_J304402"
        sqlstr = sqlstr & ",tb2.J304403 as tb2_J304403"
        sqlstr = sqlstr & ",tb2.J304404 as tb2_J304404"
        sqlstr = sqlstr & ",tb2.J304405 as tb2_J304405"
        sqlstr = sqlstr & ",tb2.J304406 as tb2_J304406"
        sqlstr = sqlstr & ",tb2.J304407 as tb2_J304407"
        sqlstr = sqlstr & ",tb2.J304501 as tb2_J304501"
        sqlstr = sqlstr & ",tb2.J304502 as tb2_J304502"
        sqlstr = sqlstr & ",tb2.J304503 as tb2_J304503"
        sqlstr = sqlstr & ",tb2.J304504 as tb2_J304504"
        sqlstr = sqlstr & ",tb2.J304505 as tb2_J304505"
        sqlstr = sqlstr & ",tb2.J304506 as tb2_J304506"
        sqlstr = sqlstr & ",tb2.J304507 as tb2_J304507"

        ' A correlated subquery that gives the insurer name for each row; if no master row exists,
        ' HNAME is null.
        sqlstr = sqlstr & ",(select HNM from 保険者マスタ where " _
                    & " TCD=tb1.TCD " _
                    & " and  HCD=tb1.HCD) as HNAME"

        ' Each Wareki column is a constant era label with its spaces removed. Wareki is for gﾈﾝﾄﾞ
        ' itself, Wareki1 to Wareki5 for 1 to 5 years later and Wareki01 to Wareki05 for 1 to 5
        ' years earlier; for example, if gﾈﾝﾄﾞ is 2020/04/01, Wareki3 uses 2023/04/01.
        sqlstr = sqlstr & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sqlstr = sqlstr & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        sqlstr &= ", hm1.TNM as hm1_TNM"
        sqlstr &= ", hm1.HNM as hm1_HNM"
        sqlstr &= ", tm1.TNM as tm1_TNM"
        ' Produces a three-digit code that prefers oldhcd when it is positive; for example, oldhcd
        ' 0 and hcd 45 give '045', while oldhcd 7 gives '007'.
        sqlstr = sqlstr & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sqlstr &= ", jm1.印刷F as jm1_印刷F"
        sqlstr &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is turned into an HH:MM:SS string so the report receives text rather than
        ' a time value.
        sqlstr &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        sqlstr &= ", gm1.GENGO as gm1_GENGO"
        sqlstr &= ", gm1.SDATE as gm1_SDATE"
        sqlstr &= ", gm2.GENGO as gm2_GENGO"
        sqlstr &= ", gm2.SDATE as gm2_SDATE"
        sqlstr &= ", gm3.GENGO as gm3_GENGO"
        sqlstr &= ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' And binds tighter than Or, so insurer numbers 1 to 299, 0 and 999 take the date three
        ' months before gﾈﾝｹﾞﾂ, and all others take two months before. For example, insurer 350
        ' with gﾈﾝｹﾞﾂ 2021/06/01 gives 2021/04/01. IIf evaluates both DateAdd calls either way.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' This column uses the default date-to-string conversion, whereas the gm3 join below uses
        ' the yyyyMMdd form of the same date.
        sqlstr &= ",'" & stuki & "' as stuki"

        'from
        sqlstr &= " from JISY07011 as tb1"
        ' An inner join, so a tb1 row with no tb2 row of the same NENDO, TCD, HCD and DIV is
        ' dropped from the report.
        sqlstr &= " inner join JISY07012 as tb2" _
                    & " on tb1.NENDO =  tb2.NENDO" _
                    & " and tb1.TCD =  tb2.TCD" _
                    & " and tb1.HCD =  tb2.HCD" _
                    & " and tb1.DIV =  tb2.DIV"
        sqlstr &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sqlstr &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY yields distinct status rows, and they match only when jm1.DIV is 'J'. If a
        ' key has several distinct flag, date or time combinations, the tb1 row is repeated once
        ' for each.
        sqlstr &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each GENGO join picks the era whose SDATE to EDATE range contains a date, compared as
        ' yyyyMMdd strings: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for stuki. If no era matches,
        ' that join's columns are null.
        sqlstr &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" _
                  & " AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sqlstr &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" _
                  & " AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sqlstr &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "'" _
                  & " AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        'where
        sqlstr = sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & " and   tb1.DIV = 01 " _
                & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   " & gikbn1.ToString & " = 0)" _
                & " or ( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD)" _
                & "  = 1  and   " & gikbn1.ToString & "= 1))" _
                & "  and  tb1.HCD between 300 and 887"

        'order by
        sqlstr &= " order by tb1.hcd"


        sqlstr = sqlstr & ";"
        Return sqlstr
    End Function

    '---------------------------------------------------------------------
    '   メッセージＢＯＸ表示
    '
    '   引数    : pMsg1,pMsg2 
    '   機能    : エラー発生時のメッセージ表示
    '---------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Writes an inline script that pops up the location name and the error message on two
        ' lines.
        Dim RetStr As String = ""

        RetStr = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks so that the messages stay inside
        ' the alert's quoted literal; the "\n" in the VB string reaches the script as an escape
        ' sequence that separates the two lines.
        RetStr = RetStr + "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        RetStr = RetStr + "</script>"
        Response.Write(RetStr)
    End Sub

End Class
