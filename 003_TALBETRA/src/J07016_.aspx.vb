' Builds a PDF report for one prefecture and year when the page loads. Page_Load reads the user's
' parameters from the session and redirects to login if they are missing. It copies them into page
' fields, and Sql_Select_Set turns those fields into one SELECT over JISY083 joined with the
' insurer, prefecture, status and era tables. The result table is bound as "DataSet1" to the local
' report J07016印.rdlc, rendered to PDF and written straight to the response, which is then ended.
' Errors reach the browser as a script alert through JMsgBox.
Imports System.Web


Public Class J07016印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These fields are refilled from the session parameter on each request, because a Page
    ''' instance lives for only one request.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' The prefecture code filters tb1.TCD and is written as 2 digits in gchkkey.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' The insurer number filters tb1.HCD when gikbn1 is 0, and it also picks the month offset for
    ''' stuki.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ is the base date for stuki and the date matched against the gm2 era range.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' gﾈﾝﾄﾞ supplies the NENDO filter and the date matched against the gm1 era range.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' Of these, the query reads only gikbn1, which chooses between one insurer (0) and every
    ''' insurer flagged SEL = 1 (1).
    ''' </summary>
    Private gikbn1, gikbn2, gikbn3 As Integer
    Private gskbn1, gskbn2, gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with one argument ends the response, so the rest of the method never
        ' runs with an empty pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else : pm = Session("Param")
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

        ' The key is a concatenation of fixed-width parts: year 2020, month 2021-03, prefecture
        ' 13, insurer 5 and div 1 give "2020" & "202103" & "13" & "005" & "01" =
        ' "20202021031300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The physical application root with a trailing separator; the .rdlc file is looked up
        ' directly under it.
        Dim uProcPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim Rpt1 As New OdbcDbIf
        Dim ds1 As New DataSet("DataSet1")
        Dim rds1 As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim stSQL As String

        ' The SQL text is built before the try block, so only the connect, query and render steps
        ' are covered by the error handling.
        stSQL = Sql_Select_Set()

        Try

            Rpt1.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only the first table of the returned DataSet is bound to the report.
            ds1 = Rpt1.ExecuteSql3(stSQL, -1)

            With ReportViewer1
                ' Reset clears any earlier report state, so the path and data source below are
                ' applied to a fresh local report.
                .Reset()
                .LocalReport.ReportPath = uProcPath & "J07016印.rdlc"
                ' The data source name must match the dataset name declared inside the .rdlc, or
                ' the report finds no data.
                rds1.Name = "DataSet1"
                rds1.Value = ds1.Tables(0)
                .LocalReport.DataSources.Add(rds1)

                Dim buff As Byte()
                ' The three Nothing arguments after the format are device info and the inputs; the
                ' remaining ones receive the mime type, encoding, extension, streams and warnings,
                ' which are discarded here.
                buff = .LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Response.ContentType = "Application/pdf"
                Response.BinaryWrite(buff)
                ' Response.End stops the request by raising ThreadAbortException. The first Catch
                ' takes it so it is not shown as an error alert, and Finally still disconnects.
                Response.End()

                ds1.Dispose()

                rds1 = Nothing

            End With

        Catch eT As Threading.ThreadAbortException
        Catch ex As Exception
            ' The error text is written into the response as a browser alert. Exit Sub leaves
            ' through Finally, so the connection is still closed.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            ' Disconnect is called whether the query succeeded, failed or the response was ended.
            Rpt1.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT statement. Its column aliases, prefixed tb1_, hm1_, tm1_, jm1_ and gm1_
    ''' to gm3_, become the column names of the table bound as DataSet1, and the query is ordered by
    ''' insurer number.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim wSql As String
        wSql = ""

        wSql = "select "

        ''JISY083からの項目
        wSql = wSql & " tb1.NENDO as tb1_NENDO"
        wSql = wSql & ",tb1.TCD as tb1_TCD"
        wSql = wSql & ",tb1.HCD as tb1_HCD"
        wSql = wSql & ",tb1.J0011 as tb1_J0011"		               '編集件数
        wSql = wSql & ",tb1.J0012 as tb1_J0012"		               '編集金額
        wSql = wSql & ",tb1.J0013 as tb1_J0013"		               '編集点数
        wSql = wSql & ",tb1.J0014 as tb1_J0014"		               '費用額
        wSql = wSql & ",tb1.J0015 as tb1_J0015"		               '給付額
        wSql = wSql & ",tb1.J0016 as tb1_J0016"		               '賦課額
        wSql = wSql & ",tb1.J0017 as tb1_J0017"		               '擬制賦課額
        wSql = wSql & ",tb1.J0018 as tb1_J0018"		               '査定額
        wSql = wSql & ",tb1.J0019 as tb1_J0019"		               '過誤額
        wSql = wSql & ",tb1.J0021 as tb1_J0021"		               '編集件数
        wSql = wSql & ",tb1.J0022 as tb1_J0022"		               '編集金額
        wSql = wSql & ",tb1.J0023 as tb1_J0023"		               '編集点数
        wSql = wSql & ",tb1.J0029 as tb1_J0029"		               '食事療養標準負担額
        wSql = wSql & ",tb1.J0024 as tb1_J0024"		               '費用額
        wSql = wSql & ",tb1.J0025 as tb1_J0025"		               '給付額
        wSql = wSql & ",tb1.J0026 as tb1_J0026"		               '賦課額
        wSql = wSql & ",tb1.J0027 as tb1_J0027"		               '擬制賦課額
        wSql = wSql & ",tb1.J0028 as tb1_J0028"		               '査定額
        wSql = wSql & ",tb1.J0031 as tb1_J0031"		               '編集件数
        wSql = wSql & ",tb1.J0032 as tb1_J0032"		               '編集金額
        wSql = wSql & ",tb1.J0033 as tb1_J0033"		               '編集点数
        wSql = wSql & ",tb1.J0039 as tb1_J0039"		               '室料差額
        wSql = wSql & ",tb1.J0034 as tb1_J0034"		               '費用額
        wSql = wSql & ",tb1.J0035 as tb1_J0035"		               '給付額
        wSql = wSql & ",tb1.J0036 as tb1_J0036"		               '賦課額
        wSql = wSql & ",tb1.J0037 as tb1_J0037"		               '擬制賦課額
        wSql = wSql & ",tb1.J0038 as tb1_J0038"		               '査定額
        wSql = wSql & ",tb1.J0041 as tb1_J0041"		               '編集件数
        wSql = wSql & ",tb1.J0042 as tb1_J0042"		               '編集金額
        wSql = wSql & ",tb1.J0043 as tb1_J0043"		               '編集点数
        wSql = wSql & ",tb1.J0049 as tb1_J0049"		               '療養の給付
        wSql = wSql & ",tb1.J0044 as tb1_J0044"		               '費用額
        wSql = wSql & ",tb1.J0045 as tb1_J0045"		               '給付額
        wSql = wSql & ",tb1.J0046 as tb1_J0046"		               '賦課額
        wSql = wSql & ",tb1.J0047 as tb1_J0047"		               '擬制賦課額
        wSql = wSql & ",tb1.J0048 as tb1_J0048"		               '査定額
        wSql = wSql & ",tb1.J0051 as tb1_J0051"		               '編集件数
        wSql = wSql & ",tb1.J0052 as tb1_J0052"		               '編集金額
        wSql = wSql & ",tb1.J0053 as tb1_J0053"		               '編集点数
        wSql = wSql & ",tb1.J0059 as tb1_J0059"		               '食事療養基準負担額
        wSql = wSql & ",tb1.J0054 as tb1_J0054"		               '費用額
        wSql = wSql & ",tb1.J0055 as tb1_J0055"		               '給付額
        wSql = wSql & ",tb1.J0056 as tb1_J0056"		               '賦課額
        wSql = wSql & ",tb1.J0057 as tb1_J0057"		               '擬制賦課額
        wSql = wSql & ",tb1.J0058 as tb1_J0058"		               '査定額
        wSql = wSql & ",tb1.J0061 as tb1_J0061"		               '編集件数
        wSql = wSql & ",tb1.J0062 as tb1_J0062"		               '編集金額
        wSql = wSql & ",tb1.J0071 as tb1_J0071"		               '生活療養標準負担額
        wSql = wSql & ",tb1.J0072 as tb1_J0072"		               '費用額
        wSql = wSql & ",tb1.J0073 as tb1_J0073"		               '給付額
        wSql = wSql & ",tb1.J0075 as tb1_J0075"		               '擬制賦課額
        wSql = wSql & ",tb1.J0076 as tb1_J0076"		               '費用額
        wSql = wSql & ",tb1.J0078 as tb1_J0078"		               '賦課額
        wSql = wSql & ",tb1.J0079 as tb1_J0079"		               '査定額
        wSql = wSql & ",tb1.J0081 as tb1_J0081"		               '編集件数
        wSql = wSql & ",tb1.J0082 as tb1_J0082"		               '編集金額
        wSql = wSql & ",tb1.J0083 as tb1_J0083"		               '編集点数
        wSql = wSql & ",tb1.J0085 as tb1_J0085"		               '合計
        wSql = wSql & ",tb1.J0086 as tb1_J0086"		               '費用額
        wSql = wSql & ",tb1.J0088 as tb1_J0088"		               '賦課額
        wSql = wSql & ",tb1.J0089 as tb1_J0089"		               '査定額
        wSql = wSql & ",tb1.J0091 as tb1_J0091"		               '編集件数
        wSql = wSql & ",tb1.J0092 as tb1_J0092"		               '編集金額
        wSql = wSql & ",tb1.J0093 as tb1_J0093"		               '編集点数
        wSql = wSql & ",tb1.J0095 as tb1_J0095"		               '随意併施調整額
        wSql = wSql & ",tb1.J0096 as tb1_J0096"		               '費用額
        wSql = wSql & ",tb1.J0098 as tb1_J0098"		               '賦課額
        wSql = wSql & ",tb1.J0099 as tb1_J0099"		               '査定額
        wSql = wSql & ",tb1.J0101 as tb1_J0101"		               '編集件数
        wSql = wSql & ",tb1.J0102 as tb1_J0102"		               '編集金額
        wSql = wSql & ",tb1.J0103 as tb1_J0103"		               '編集点数
        wSql = wSql & ",tb1.J0105 as tb1_J0105"		               '療養費
        wSql = wSql & ",tb1.J0106 as tb1_J0106"		               '費用額
        wSql = wSql & ",tb1.J0108 as tb1_J0108"		               '賦課額
        wSql = wSql & ",tb1.J0109 as tb1_J0109"		               '査定額
        wSql = wSql & ",tb1.J0111 as tb1_J0111"		               '編集件数
        wSql = wSql & ",tb1.J0112 as tb1_J0112"		               '編集金額
        wSql = wSql & ",tb1.J0113 as tb1_J0113"		               '編集点数
        wSql = wSql & ",tb1.J0115 as tb1_J0115"		               '老人訪問看護療養費
        wSql = wSql & ",tb1.J0116 as tb1_J0116"		               '費用額
        wSql = wSql & ",tb1.J0118 as tb1_J0118"		               '賦課額
        wSql = wSql & ",tb1.J0119 as tb1_J0119"		               '査定額
        wSql = wSql & ",tb1.J0121 as tb1_J0121"		               '編集件数
        wSql = wSql & ",tb1.J0122 as tb1_J0122"		               '編集金額
        wSql = wSql & ",tb1.J0131 as tb1_J0131"		               '保険診療等
        wSql = wSql & ",tb1.J0132 as tb1_J0132"		               '訪問看護療養費
        wSql = wSql & ",tb1.J0133 as tb1_J0133"		               '費用額
        wSql = wSql & ",tb1.J0139 as tb1_J0139"		               '患者負担額
        wSql = wSql & ",tb1.J0134 as tb1_J0134"		               '保険者負担額
        wSql = wSql & ",tb1.J0135 as tb1_J0135"		               '公費担負額
        wSql = wSql & ",tb1.J0136 as tb1_J0136"		               '賦課額
        wSql = wSql & ",tb1.J0137 as tb1_J0137"		               '擬制賦課額
        wSql = wSql & ",tb1.J0138 as tb1_J0138"		               '査定額
        wSql = wSql & ",tb1.J0141 as tb1_J0141"		               '編集件数
        wSql = wSql & ",tb1.J0142 as tb1_J0142"		               '編集金額
        wSql = wSql & ",tb1.J0143 as tb1_J0143"		               '編集点数
        wSql = wSql & ",tb1.J0149 as tb1_J0149"		               '準確算額
        wSql = wSql & ",tb1.J0144 as tb1_J0144"		               '査定額
        wSql = wSql & ",tb1.J0145 as tb1_J0145"		               '賦課額
        wSql = wSql & ",tb1.J0146 as tb1_J0146"		               '査定額
        wSql = wSql & ",tb1.J0147 as tb1_J0147"		               '審査件数
        wSql = wSql & ",tb1.J0148 as tb1_J0148"		               '査定額
        wSql = wSql & ",tb1.J0151 as tb1_J0151"		               '基本件数
        wSql = wSql & ",tb1.J0152 as tb1_J0152"		               '科目件数
        wSql = wSql & ",tb1.J0161 as tb1_J0161"		               '実管平均費用額
        wSql = wSql & ",tb1.J0162 as tb1_J0162"		               '給付数
        wSql = wSql & ",tb1.J0163 as tb1_J0163"		               '一般賦課段階単位人数
        wSql = wSql & ",tb1.J0165 as tb1_J0165"		               '平均保険者数
        wSql = wSql & ",tb1.J0166 as tb1_J0166"		               '老人人口
        wSql = wSql & ",tb1.J0167 as tb1_J0167"		               'すう勢率Ａ
        wSql = wSql & ",tb1.J0168 as tb1_J0168"		               'すう勢率Ｂ
        wSql = wSql & ",tb1.J0169 as tb1_J0169"		               'すう勢率計
        wSql = wSql & ",tb1.J0171 as tb1_J0171"		               '改正前後差引率
        wSql = wSql & ",tb1.J0172 as tb1_J0172"		               '自動的変動率
        wSql = wSql & ",tb1.J0173 as tb1_J0173"		               '医療に関する給付率
        wSql = wSql & ",tb1.J0175 as tb1_J0175"		               '前期分整理率
        wSql = wSql & ",tb1.J0176 as tb1_J0176"		               '計
        wSql = wSql & ",tb1.J0177 as tb1_J0177"		               '６５歳達拒否
        wSql = wSql & ",tb1.J0178 as tb1_J0178"		               '実人数
        wSql = wSql & ",tb1.J0179 as tb1_J0179"		               '後期高齢者負担率
        wSql = wSql & ",tb1.J0181 as tb1_J0181"		               '本人
        wSql = wSql & ",tb1.J0182 as tb1_J0182"		               '７０～０歳未満
        wSql = wSql & ",tb1.J0191 as tb1_J0191"		               '分賦金前納割引率
        wSql = wSql & ",tb1.J0192 as tb1_J0192"		               '納期前納割引率
        wSql = wSql & ",tb1.J0193 as tb1_J0193"		               '過年度分’８５変更
        wSql = wSql & ",tb1.J0001 as tb1_J0001"		               '更新日時
        ' hm1_TNM comes from the insurer master and tm1_TNM from the prefecture master. Either is
        ' null when its left-joined master row is missing.
        wSql = wSql & ", hm1.TNM as hm1_TNM"     '都道府県名
        wSql = wSql & ", hm1.HNM as hm1_HNM"     '保険者名
        wSql = wSql & ", tm1.TNM as tm1_TNM"     '都道府県名
        ' The old insurer code wins when it is positive, padded to three digits by FM000. For
        ' example, oldhcd 7 gives "007", while oldhcd 0 or null falls back to hcd.
        wSql = wSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"     '保険者番号
        ''状況フラグの項目
        wSql = wSql & ", jm1.印刷F as jm1_印刷F"
        wSql = wSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time part is formatted, as 24-hour HH:MI:SS text; the check date is returned as
        ' stored.
        wSql = wSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ''元号の項目
        wSql = wSql & ", gm1.GENGO as gm1_GENGO"       '作成年度元号
        ' Each era pair gives the era name and start date for one reference date: gm1 for gﾈﾝﾄﾞ,
        ' gm2 for gﾈﾝｹﾞﾂ and gm3 for stuki.
        wSql = wSql & ", gm1.SDATE as gm1_SDATE"       '作成年度開始
        wSql = wSql & ", gm2.GENGO as gm2_GENGO"       '審査年月元号
        wSql = wSql & ", gm2.SDATE as gm2_SDATE"       '審査年月開始
        wSql = wSql & ", gm3.GENGO as gm3_GENGO"       '請求年月元号
        wSql = wSql & ", gm3.SDATE as gm3_SDATE"       '請求年月開始

        Dim stuki As Date
        ' And binds tighter than Or, so insurers 1–299, 0 or 999 go back three months and all
        ' others go back two. With gﾈﾝｹﾞﾂ = 2021-05-01, insurer 12 gives 2021-02-01 and insurer
        ' 300 gives 2021-03-01.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))   '月遅れ対応
        ' stuki is inserted as a string literal using the Date's default string conversion, so its
        ' text follows the current culture's date format.
        wSql = wSql & ",'" & stuki & "' as stuki"

        ' All joins are left joins, so every matching JISY083 row is kept even without master
        ' rows. The status subquery is grouped to collapse duplicate rows and is joined only where
        ' DIV is 'J'.
        wSql = wSql & " from JISY083 as tb1"
        ''保険者ﾏｽﾀと結合
        wSql = wSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ''都道府県ﾏｽﾀと結合
        wSql = wSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ''状況Fと結合
        wSql = wSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ''各元号結合
        wSql = wSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"              '年度元号結合
        ' The era row is the one whose SDATE..EDATE range includes the date as yyyyMMdd text. The
        ' fixed 8-digit form makes the string comparison follow date order, and the bounds are
        ' inclusive.
        wSql = wSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"             '管理年月元号結合
        ' This join uses the shifted month stuki, not gﾈﾝｹﾞﾂ, so gm3 can fall in a different era
        ' than gm2 near an era boundary.
        wSql = wSql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"    '対象年月元号結合


        ' With gikbn1 = 0 only the given insurer is selected. With gikbn1 = 1 every insurer whose
        ' master SEL is 1 is selected, and any other gikbn1 value selects no rows. The final range
        ' 1–299 then applies in both modes, so insurer 0 or 999 with gikbn1 = 0 yields an empty
        ' report.
        wSql = wSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & " " & gikbn1.ToString & "= 1))  and " & " tb1.HCD between 001 and 299"

        ' Rows reach the report sorted by the stored insurer code tb1.hcd, not by the displayed
        ' hm1_hcd.
        wSql = wSql & " order by tb1.hcd"

        wSql = wSql & ";"

        ' The assignment to the function name is the return value.
        Sql_Select_Set = wSql
    End Function

    ''' <summary>
    ''' Shows two messages, the location and then the error text, as a JavaScript alert written
    ''' directly into the response output.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim stMsg As String
        stMsg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters, so the message cannot end
        ' the single-quoted literal early. The literal \n becomes a line break between the two
        ' parts inside the alert.
        stMsg = stMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        stMsg = stMsg & "</script>"
        Response.Write(stMsg)
    End Sub

End Class
