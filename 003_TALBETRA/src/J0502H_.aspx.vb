' Builds a PDF report from data for one fiscal year, prefecture and insurer selection, then sends
' it as the page's response. Page_Load copies the session parameter block into page fields.
' Sql_Select_Set reads those fields, so it must run after the copy. Page_Load then runs the query
' over ODBC, binds the first result table to a local RDLC report, renders it as PDF and ends the
' response. Errors other than the thread abort are shown to the user through JMsgBox as a browser
' alert.
Imports System
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Public Class J0502H印
    Inherits System.Web.UI.Page

    '共用パラメータ
    Private guserid As String
    ''' <summary>
    ''' Prefecture and insurer numbers select rows; the insurer number also picks the month offset
    ''' for stuki in Sql_Select_Set.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ As DateTime
    Private gdiv As Integer
    Private gmenu As String        '処理名(半角10字まで)

    ''' <summary>
    ''' Only values 0 and 1 can match a row in the query's WHERE clause; any other value yields an
    ''' empty report.
    ''' </summary>
    Private gikbn1 As Integer               '発行区分1(一覧) 0:一般保険者のみ 1:一般・国保組合 2:一般・国保組合・後期・退職
    Private gikbn2 As Integer               '発行区分2(Ⅰ票)
    Private gikbn3 As Integer               '発行区分3(Ⅱ票)
    Private gskbn1 As String                '発行指示区分1(一覧)   00000:未発行 00001:保険者確定 00002:都道府県確定 00099:発行 11111:保険者取消 11112:都道府県取消
    Private gskbn2 As String                '発行指示区分2(Ⅰ票)
    Private gskbn3 As String                '発行指示区分3(Ⅱ票)
    ''' <summary>
    ''' Seventeen characters: fiscal year (4), year-month (6), prefecture padded to 2, insurer
    ''' padded to 3 and division padded to 2. For example, prefecture 13, insurer 5 and division 1
    ''' contribute "13", "005" and "01".
    ''' </summary>
    Private gchkkey As String

    Private gupdchk(8) As String       '更新チェック

    Private cm As New ClsCommon
    ''' <summary>
    ''' Replaced with the session copy in Page_Load before any field is read.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '{画面から渡されたﾊﾟﾗﾒｰﾀの取得・設定}
        If (Session("Param") Is Nothing) Then                         'Sessionが無い時
            ' Redirect ends the request here, so without a session nothing below runs.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        'パラメーターの取得・設定
        Me.guserid = pm.guserid
        Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Me.gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        Me.gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        Me.gdiv = pm.gdiv
        Me.gmenu = pm.gmenu

        Me.gikbn1 = pm.gikbn1
        Me.gikbn2 = pm.gikbn2
        Me.gikbn3 = pm.gikbn3
        Me.gskbn1 = pm.gskbn1
        Me.gskbn2 = pm.gskbn2
        Me.gskbn3 = pm.gskbn3
        gchkkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") & Me.gﾈﾝｹﾞﾂ.ToString("yyyyMM") & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Physical path of the application root; the RDLC file name is appended to it.
        Dim xpath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim xodbc As New OdbcDbIf
        Dim xds As New DataSet("DataSet1")
        Dim xrd As New ReportDataSource

        Dim xsql As String      'sql文字列

        xsql = Sql_Select_Set()
        Try
            xodbc.Connect("kokuho", "kokuho", "<password>", -1)
            ' Only the first table of the returned DataSet is bound to the report.
            xds = xodbc.ExecuteSql3(xsql, -1)

            ' Clears any earlier report definition and data sources so only this data source is
            ' attached.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = xpath & "J0502H印.rdlc"

            '{帳票へのデータ設定}
            xrd.Name = "DataSet1"
            xrd.Value = xds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(xrd)

            '{帳票の値をPDFに転送}
            Dim xarr() As Byte = ReportViewer1.LocalReport.Render("PDF")

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(xarr)
            ' Response.End raises ThreadAbortException, which is caught and ignored below, so the
            ' two clean-up lines after it do not run on success; the Finally block still
            ' disconnects.
            Response.End()

            xds.Dispose()
            xrd = Nothing
        Catch ex As System.Threading.ThreadAbortException
            '対応不要
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            xodbc.Disconnect()
        End Try
    End Sub

    'データセット関数
    Private Function Sql_Select_Set() As String
        ' The query returns one row per JISY062 row for the chosen year, prefecture and division,
        ' with master names, status columns and Japanese-era labels added as constant columns.
        Dim xsql As String
        xsql = ""

        'Select
        xsql = "select "
        '通常の設定を行う項目
        xsql = xsql & " tb1.NENDO as tb1_NENDO"
        xsql = xsql & ",tb1.TCD as tb1_TCD"
        xsql = xsql & ",tb1.HCD as tb1_HCD"
        xsql = xsql & ",tb1.J0011 as tb1_J0011"
        xsql = xsql & ",tb1.J0012 as tb1_J0012"
        xsql = xsql & ",tb1.J0013 as tb1_J0013"
        xsql = xsql & ",tb1.J0016 as tb1_J0016"
        xsql = xsql & ",tb1.J0021 as tb1_J0021"
        xsql = xsql & ",tb1.J0022 as tb1_J0022"
        xsql = xsql & ",tb1.J0023 as tb1_J0023"
        xsql = xsql & ",tb1.J0026 as tb1_J0026"
        xsql = xsql & ",tb1.J0032 as tb1_J0032"
        xsql = xsql & ",tb1.J0042 as tb1_J0042"
        xsql = xsql & ",tb1.J0051 as tb1_J0051"
        xsql = xsql & ",tb1.J0052 as tb1_J0052"
        xsql = xsql & ",tb1.J0053 as tb1_J0053"
        xsql = xsql & ",tb1.J0056 as tb1_J0056"
        xsql = xsql & ",tb1.J0061 as tb1_J0061"
        xsql = xsql & ",tb1.J0062 as tb1_J0062"
        xsql = xsql & ",tb1.J0063 as tb1_J0063"
        xsql = xsql & ",tb1.J0066 as tb1_J0066"
        xsql = xsql & ",tb1.J0071 as tb1_J0071"
        xsql = xsql & ",tb1.J0072 as tb1_J0072"
        xsql = xsql & ",tb1.J0073 as tb1_J0073"
        xsql = xsql & ",tb1.J0076 as tb1_J0076"
        xsql = xsql & ",tb1.J0081 as tb1_J0081"
        xsql = xsql & ",tb1.J0082 as tb1_J0082"
        xsql = xsql & ",tb1.J0083 as tb1_J0083"
        xsql = xsql & ",tb1.J0086 as tb1_J0086"
        xsql = xsql & ",tb1.J0091 as tb1_J0091"
        xsql = xsql & ",tb1.J0092 as tb1_J0092"
        xsql = xsql & ",tb1.J0093 as tb1_J0093"
        xsql = xsql & ",tb1.J0096 as tb1_J0096"
        xsql = xsql & ",tb1.J0101 as tb1_J0101"
        xsql = xsql & ",tb1.J0102 as tb1_J0102"
        xsql = xsql & ",tb1.J0103 as tb1_J0103"
        xsql = xsql & ",tb1.J0106 as tb1_J0106"
        xsql = xsql & ",(select HNM from 保険者マスタ where " & _
                        " TCD=tb1.TCD  and " & _
                        " HCD=tb1.HCD) as HNAME"

        '基本項目
        xsql = xsql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"                        '和暦変換(実行日付を渡して、戻り値を和暦で返す)(年度No)
        ' This line and the ones around it embed GetWareki results, with spaces removed, as
        ' constant string columns for the fiscal year and for offsets from −5 to +5 years, so
        ' every row carries the same labels.
        xsql = xsql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"      '和暦変換(実行日付を渡して、戻り値を和暦で返す)(年度No+1)
        xsql = xsql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"        '和暦変換(実行日付を渡して、戻り値を和暦で返す)(年度No+2)
        xsql = xsql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"      '和暦変換(実行日付を渡して、戻り値を和暦で返す)(年度No+3)
        xsql = xsql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"        '和暦変換(実行日付を渡して、戻り値を和暦で返す)(年度No+4)
        xsql = xsql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"      '和暦変換(実行日付を渡して、戻り値を和暦で返す)(年度No+5)
        xsql = xsql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"

        xsql = xsql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"

        xsql = xsql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"

        xsql = xsql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"

        xsql = xsql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        xsql = xsql & ", hm1.TNM as hm1_TNM"                    '都道府県名
        xsql = xsql & ", hm1.HNM as hm1_HNM"                    '保険者名
        xsql = xsql & ", tm1.TNM as tm1_TNM"                    '都道府県名
        ' Prints the old insurer code when it is positive, otherwise the current code, zero-padded
        ' to three digits; for example, oldhcd 0 and hcd 7 give "007".
        xsql = xsql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"  '保険者コード
        ' These come from a grouped subquery on 状況F filtered to DIV 'J'. If one insurer has
        ' several distinct flag, date or time combinations, its report row repeats.
        xsql = xsql & ", jm1.印刷F as jm1_印刷F"            '印刷フラグ
        xsql = xsql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"    'チェック日付
        xsql = xsql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" 'チェック時間

        '和暦変換
        xsql = xsql & ", gm1.GENGO as gm1_GENGO"      '元号
        ' Each GENGO alias joins the era row whose SDATE–EDATE range contains the date as a
        ' yyyyMMdd string. Fixed-width strings sort in date order, and no match leaves these
        ' columns null.
        xsql = xsql & ", gm1.SDATE as gm1_SDATE"      '開始日付
        xsql = xsql & ", gm2.GENGO as gm2_GENGO"      '元号
        xsql = xsql & ", gm2.SDATE as gm2_SDATE"      '開始日付
        xsql = xsql & ", gm3.GENGO as gm3_GENGO"      '元号
        xsql = xsql & ", gm3.SDATE as gm3_SDATE"      '開始日付

        Dim stuki As DateTime
        ' Insurer 0, 1–299 or 999 gives three months before the closing month; any other value
        ' gives two months. For example, insurer 350 gives two months back. IIf evaluates both
        ' branches before choosing.
        stuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Written with DateTime's default ToString, so the text depends on the server's current
        ' culture.
        xsql = xsql & ",'" & stuki & "' as stuki"

        xsql = xsql & " from JISY062 as tb1"

        '保険者名取得
        xsql = xsql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        '都道府県名取得
        xsql = xsql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '状況テーブル
        xsql = xsql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        '和暦変換
        '年度
        xsql = xsql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND " & _
                        "gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '締月
        xsql = xsql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND " & _
                        "gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '計算月
        xsql = xsql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND " & _
                        "gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        '状況により制御する項目
        xsql = xsql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and " & _
                            " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and "
        ' With gikbn1 = 0, only the session's insurer matches. With 1, every insurer whose master
        ' SEL is 1 matches.
        xsql = xsql & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and  " & _
                            " " & gikbn1.ToString() & " = 0) or"
        xsql = xsql & " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & _
                            " " & gikbn1.ToString() & "= 1))  and "

        ' Applied on top of the choice above, so a session insurer outside 300–887, such as 150,
        ' returns no rows.
        xsql = xsql & " tb1.HCD between 300 and 887  and "

        xsql = xsql & " tb1.DIV = 01"
        ' Report rows come out in insurer-code order.
        xsql = xsql & " order by tb1.hcd"

        xsql = xsql & ";"

        Return xsql
    End Function

    '■メッセージボックスの表示
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim msg As String

        '{ｱﾗｰﾄ表示}
        msg = "<script language=javascript>"
        ' Both parts are JavaScript-encoded, so quotes in an exception message cannot end the
        ' alert's string; the \n puts them on separate lines.
        msg &= "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg &= "<" & "/script>"
        Response.Write(msg)
    End Sub

End Class
