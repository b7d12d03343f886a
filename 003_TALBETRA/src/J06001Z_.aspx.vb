Imports Microsoft.Reporting.WebForms

Partial Public Class J06001Z印
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are refilled from Session("Param") on every load and hold nothing between
    ''' requests.
    ''' </summary>
    Dim guserid As String	'ユーザーＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer	'都道府県番号（契約）
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer		'保険者番号（契約）
    Dim gﾈﾝｹﾞﾂ As Date	'年月
    Dim gﾈﾝﾄﾞ As Date	'年度
    Dim gdiv As Integer			'処理区分（01:仮算定？）
    Dim gmenu As String				'メニュー
    Dim gikbn1 As Integer	'国・広域選択区分
    Dim gikbn2 As Integer	'国・広域選択区分
    Dim gikbn3 As Integer	'国・広域選択区分
    Dim gskbn1 As String	'処理中表示
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String 'ﾁｪｯｸキー

    Dim gupdchk(8) As String	'再計算中（再計算可）
    ''' <summary>
    ''' Used only for GetWareki when building the header labels.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Redirect ends the response, so nothing below runs when the session has expired. The
        ' redirect sits outside the Try, so its abort is not caught by the handlers below.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid               'ユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ	    '都道府県番号（契約）
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ	        '保険者番号（契約）
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ	            '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                   '年度
        gdiv = pm.gdiv                      '処理区分（01:仮算定？）
        gmenu = pm.gmenu	                '処理対象メニュー（01:健診etc...）
        gikbn1 = pm.gikbn1                  '国・広域選択区分
        gikbn2 = pm.gikbn2                  '国・広域選択区分
        gikbn3 = pm.gikbn3                  '国・広域選択区分
        gskbn1 = pm.gskbn1                  '処理中表示
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Example: fiscal year 2019, month 2019-06, prefecture 13, insurer 5 and div 1 give "2019"
        ' & "201906" & "13" & "005" & "01" = "20192019061300501". d2 and d3 pad but never
        ' truncate, so wider numbers make the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        ' The .rdlc file is resolved from the application root, not from this page's folder.
        Dim path As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim Db As New OdbcDbIf
        Dim Ds As New DataSet("DataSet1")
        Dim Rds As New ReportDataSource
        Dim sql As String

        ' The SQL is built before the connection opens, so a failure in building it skips the
        ' connection entirely.
        sql = Sql_Select_Set()

        Try
            '接続文字列
            Db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            Ds = Db.ExecuteSql3(sql, -1)

            ' Reset clears any report definition and data sources left from an earlier render
            ' before the path and source are set again.
            ReportViewer1.Reset()
            '.rdlcファイルの指定
            ReportViewer1.LocalReport.ReportPath = path & "J06001Z印.rdlc"
            'データソースの設定
            Rds.Name = "DataSet1"
            ' Only the first table of the result is bound, and an empty result still renders a
            ' PDF.
            Rds.Value = Ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(Rds)

            'PDFに出力
            Dim ldata As Byte() =
                ReportViewer1.LocalReport.Render(
                    "PDF",
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing)

            'クライアントへ出力
            Response.ContentType = "Application/pdf"
            ' Any output already written to Response before this point would be sent ahead of the
            ' PDF bytes.
            Response.BinaryWrite(ldata)
            ' Response.End raises ThreadAbortException, which the first Catch below absorbs.
            Response.End()

            '資源開放
            Ds.Dispose()
            Rds = Nothing

        Catch ex As System.Threading.ThreadAbortException
            'Response.Endを記述した時に発生する例外なので何もしない
        Catch ex As Exception
            ' On error the page answers with an HTML script alert instead of a PDF.
            JMsgBox("Page_Load", ex.Message)
            Exit Sub
        Finally
            'DBから切断
            Db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the one SELECT behind the report. It returns one row per insurer of the session's
    ''' prefecture, for fiscal year gﾈﾝﾄﾞ and DIV 04, ordered by HCD. When gikbn1 is 0 it returns
    ''' only the session insurer. When gikbn1 is 1 it returns every insurer whose 保険者マスタ.SEL is 1.
    ''' Any other gikbn1 yields no rows. HCD is limited to 1–299, so with gikbn1 = 0 a session
    ''' insurer of 0 or 999 also yields no rows.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSql As String = ""

        '基本select
        strSql = "select "
        ' The report binds fields by these alias names, so renaming an alias needs the same change
        ' in J06001Z印.rdlc.
        strSql += " tb1.NENDO as tb1_NENDO"
        strSql += ",tb1.TCD as tb1_TCD"
        strSql += ",tb1.HCD as tb1_HCD"
        strSql += ",tb1.J0012 as tb1_J0012" '任意継続制度加入年月日
        strSql += ",tb1.J0019 as tb1_J0019" '任意継続制度脱退年月日
        strSql += ",tb1.J1201 as tb1_J1201" '被保険者人数（2年度前）本人
        strSql += ",tb1.J1202 as tb1_J1202" '被保険者人数（2年度前）家族
        strSql += ",tb1.J1205 as tb1_J1205" '被扶養者人数（2年度前）本人
        strSql += ",tb1.J1207 as tb1_J1207" '被扶養者人数（2年度前）特定一般
        strSql += ",tb1.J1208 as tb1_J1208" '被扶養者人数（2年度前）特定退職
        strSql += ",tb1.J104001 as tb1_J104001" '4月 被保険者人数 本人
        strSql += ",tb1.J104002 as tb1_J104002" '4月 被保険者人数 家族
        strSql += ",tb1.J104003 as tb1_J104003" '4月 被保険者人数 現職本人
        strSql += ",tb1.J104004 as tb1_J104004" '4月 被保険者人数 現職家族
        strSql += ",tb1.J104005 as tb1_J104005" '4月 被保険者人数 任継本人
        strSql += ",tb1.J104006 as tb1_J104006" '4月 被保険者人数 任継家族
        strSql += ",tb1.J104007 as tb1_J104007" '4月 被保険者人数 国保本人
        strSql += ",tb1.J104008 as tb1_J104008" '4月 被保険者人数 国保家族
        strSql += ",tb1.J104009 as tb1_J104009" '4月 被保険者人数 特定一般本人
        strSql += ",tb1.J104010 as tb1_J104010" '4月 被保険者人数 特定一般家族
        strSql += ",tb1.J104011 as tb1_J104011" '4月 被保険者人数 特定退職本人
        strSql += ",tb1.J104012 as tb1_J104012" '4月 被保険者人数 特定退職家族
        strSql += ",tb1.J104013 as tb1_J104013" '4月 被保険者人数 後期高齢本人
        strSql += ",tb1.J104014 as tb1_J104014" '4月 被保険者人数 後期高齢家族
        strSql += ",tb1.J104015 as tb1_J104015" '4月 被保険者人数 合計
        strSql += ",tb1.J104101 as tb1_J104101" '4月 被保険者延月数 本人
        strSql += ",tb1.J104102 as tb1_J104102" '4月 被保険者延月数 家族
        strSql += ",tb1.J104103 as tb1_J104103" '4月 被保険者延月数 現職本人
        strSql += ",tb1.J104104 as tb1_J104104" '4月 被保険者延月数 現職家族
        strSql += ",tb1.J104105 as tb1_J104105" '4月 被保険者延月数 任継本人
        strSql += ",tb1.J104106 as tb1_J104106" '4月 被保険者延月数 任継家族
        strSql += ",tb1.J104107 as tb1_J104107" '4月 被保険者延月数 国保本人
        strSql += ",tb1.J104108 as tb1_J104108" '4月 被保険者延月数 国保家族
        strSql += ",tb1.J104109 as tb1_J104109" '4月 被保険者延月数 特定一般本人
        strSql += ",tb1.J104110 as tb1_J104110" '4月 被保険者延月数 特定一般家族
        strSql += ",tb1.J104111 as tb1_J104111" '4月 被保険者延月数 特定退職本人
        strSql += ",tb1.J104112 as tb1_J104112" '4月 被保険者延月数 特定退職家族
        strSql += ",tb1.J104113 as tb1_J104113" '4月 被保険者延月数 後期高齢本人
        strSql += ",tb1.J104114 as tb1_J104114" '4月 被保険者延月数 後期高齢家族
        strSql += ",tb1.J104115 as tb1_J104115" '4月 被保険者延月数 合計
        strSql += ",tb1.J104201 as tb1_J104201" '4月 被扶養者人数家族 一般
        strSql += ",tb1.J104202 as tb1_J104202" '4月 被扶養者人数家族 退職
        strSql += ",tb1.J104203 as tb1_J104203" '4月 被扶養者延月数家族 一般
        strSql += ",tb1.J104204 as tb1_J104204" '4月 被扶養者延月数家族 退職
        strSql += ",tb1.J104205 as tb1_J104205"
        strSql += ",tb1.J104206 as tb1_J104206"
        strSql += ",tb1.J104207 as tb1_J104207"
        strSql += ",tb1.J104208 as tb1_J104208"
        strSql += ",tb1.J104209 as tb1_J104209"
        strSql += ",tb1.J104210 as tb1_J104210"
        strSql += ",tb1.J104211 as tb1_J104211"
        strSql += ",tb1.J104212 as tb1_J104212"
        strSql += ",tb1.J104213 as tb1_J104213"
        strSql += ",tb1.J104214 as tb1_J104214"
        strSql += ",tb1.J104215 as tb1_J104215"
        strSql += ",tb1.J104401 as tb1_J104401" '4月 退職被転出者 本人
        strSql += ",tb1.J104402 as tb1_J104402" '4月 退職被転出者 家族
        strSql += ",tb1.J104403 as tb1_J104403" '4月 退職被転出者 現職本人
        strSql += ",tb1.J104404 as tb1_J104404" '4月 退職被転出者 現職家族
        strSql += ",tb1.J104405 as tb1_J104405" '4月 退職被転出者 任継本人
        strSql += ",tb1.J104406 as tb1_J104406" '4月 退職被転出者 任継家族
        strSql += ",tb1.J104407 as tb1_J104407" '4月 退職被転出者 国保本人
        strSql += ",tb1.J104408 as tb1_J104408" '4月 退職被転出者 国保家族
        strSql += ",tb1.J104409 as tb1_J104409" '4月 退職被転出者 特定一般本人
        strSql += ",tb1.J104410 as tb1_J104410" '4月 退職被転出者 特定一般家族
        strSql += ",tb1.J104411 as tb1_J104411" '4月 退職被転出者 特定退職本人
        strSql += ",tb1.J104412 as tb1_J104412" '4月 退職被転出者 特定退職家族
        strSql += ",tb1.J104413 as tb1_J104413" '4月 退職被転出者 後期高齢本人
        strSql += ",tb1.J104414 as tb1_J104414" '4月 退職被転出者 後期高齢家族
        strSql += ",tb1.J104415 as tb1_J104415" '4月 退職被転出者 合計
        strSql += ",tb1.J104501 as tb1_J104501"
        strSql += ",tb1.J104502 as tb1_J104502"
        strSql += ",tb1.J104503 as tb1_J104503"
        strSql += ",tb1.J104504 as tb1_J104504"
        strSql += ",tb1.J104505 as tb1_J104505"
        strSql += ",tb1.J104506 as tb1_J104506"
        strSql += ",tb1.J104507 as tb1_J104507"
        strSql += ",tb1.J104508 as tb1_J104508"
        strSql += ",tb1.J104509 as tb1_J104509"
        strSql += ",tb1.J104510 as tb1_J104510"
        strSql += ",tb1.J104511 as tb1_J104511"
        strSql += ",tb1.J104512 as tb1_J104512"
        strSql += ",tb1.J104513 as tb1_J104513"
        strSql += ",tb1.J104514 as tb1_J104514"
        strSql += ",tb1.J104515 as tb1_J104515"
        strSql += ",tb1.J104701 as tb1_J104701" '4月 後期高齢到達者 本人
        strSql += ",tb1.J104702 as tb1_J104702" '4月 後期高齢到達者 家族
        strSql += ",tb1.J104703 as tb1_J104703" '4月 後期高齢到達者 現職本人
        strSql += ",tb1.J104704 as tb1_J104704" '4月 後期高齢到達者 現職家族
        strSql += ",tb1.J104705 as tb1_J104705" '4月 後期高齢到達者 任継本人
        strSql += ",tb1.J104706 as tb1_J104706" '4月 後期高齢到達者 任継家族
        strSql += ",tb1.J104707 as tb1_J104707" '4月 後期高齢到達者 国保本人
        strSql += ",tb1.J104708 as tb1_J104708" '4月 後期高齢到達者 国保家族
        strSql += ",tb1.J104709 as tb1_J104709" '4月 後期高齢到達者 特定一般本人
        strSql += ",tb1.J104710 as tb1_J104710" '4月 後期高齢到達者 特定一般家族
        strSql += ",tb1.J104711 as tb1_J104711" '4月 後期高齢到達者 特定退職本人
        strSql += ",tb1.J104712 as tb1_J104712" '4月 後期高齢到達者 特定退職家族
        strSql += ",tb1.J104713 as tb1_J104713" '4月 後期高齢到達者 後期高齢本人
        strSql += ",tb1.J104714 as tb1_J104714" '4月 後期高齢到達者 後期高齢家族
        strSql += ",tb1.J104715 as tb1_J104715" '4月 後期高齢到達者 合計
        strSql += ",tb1.J104801 as tb1_J104801" '4月 退職到達者 本人
        strSql += ",tb1.J104802 as tb1_J104802" '4月 退職到達者 家族
        strSql += ",tb1.J104803 as tb1_J104803" '4月 退職到達者 現職本人
        strSql += ",tb1.J104804 as tb1_J104804" '4月 退職到達者 現職家族
        strSql += ",tb1.J104805 as tb1_J104805" '4月 退職到達者 任継本人
        strSql += ",tb1.J104806 as tb1_J104806" '4月 退職到達者 任継家族
        strSql += ",tb1.J104807 as tb1_J104807" '4月 退職到達者 国保本人
        strSql += ",tb1.J104808 as tb1_J104808" '4月 退職到達者 国保家族
        strSql += ",tb1.J104809 as tb1_J104809" '4月 退職到達者 特定一般本人
        strSql += ",tb1.J104810 as tb1_J104810" '4月 退職到達者 特定一般家族
        strSql += ",tb1.J104811 as tb1_J104811" '4月 退職到達者 特定退職本人
        strSql += ",tb1.J104812 as tb1_J104812" '4月 退職到達者 特定退職家族
        strSql += ",tb1.J104813 as tb1_J104813" '4月 退職到達者 後期高齢本人
        strSql += ",tb1.J104814 as tb1_J104814" '4月 退職到達者 後期高齢家族
        strSql += ",tb1.J104815 as tb1_J104815" '4月 退職到達者 合計

        strSql += ",tb1.J2201 as tb1_J2201" '被保険者人数（前年度）本人
        strSql += ",tb1.J2202 as tb1_J2202" '被保険者人数（前年度）家族
        strSql += ",tb1.J2205 as tb1_J2205" '被扶養者人数（前年度）本人
        strSql += ",tb1.J2207 as tb1_J2207" '被扶養者人数（前年度）特定一般
        strSql += ",tb1.J2208 as tb1_J2208" '被扶養者人数（前年度）特定退職
        strSql += ",tb1.J204001 as tb1_J204001" '5月 被保険者人数 本人
        strSql += ",tb1.J204002 as tb1_J204002" '5月 被保険者人数 家族
        strSql += ",tb1.J204003 as tb1_J204003" '5月 被保険者人数 現職本人
        strSql += ",tb1.J204004 as tb1_J204004" '5月 被保険者人数 現職家族
        strSql += ",tb1.J204005 as tb1_J204005" '5月 被保険者人数 任継本人
        strSql += ",tb1.J204006 as tb1_J204006" '5月 被保険者人数 任継家族
        strSql += ",tb1.J204007 as tb1_J204007" '5月 被保険者人数 国保本人
        strSql += ",tb1.J204008 as tb1_J204008" '5月 被保険者人数 国保家族
        strSql += ",tb1.J204009 as tb1_J204009" '5月 被保険者人数 特定一般本人
        strSql += ",tb1.J204010 as tb1_J204010" '5月 被保険者人数 特定一般家族
        strSql += ",tb1.J204011 as tb1_J204011" '5月 被保険者人数 特定退職本人
        strSql += ",tb1.J204012 as tb1_J204012" '5月 被保険者人数 特定退職家族
        strSql += ",tb1.J204013 as tb1_J204013" '5月 被保険者人数 後期高齢本人
        strSql += ",tb1.J204014 as tb1_J204014" '5月 被保険者人数 後期高齢家族
        strSql += ",tb1.J204015 as tb1_J204015" '5月 被保険者人数 合計
        strSql += ",tb1.J204101 as tb1_J204101" '5月 被保険者延月数 本人
        strSql += ",tb1.J204102 as tb1_J204102" '5月 被保険者延月数 家族
        strSql += ",tb1.J204103 as tb1_J204103" '5月 被保険者延月数 現職本人
        strSql += ",tb1.J204104 as tb1_J204104" '5月 被保険者延月数 現職家族
        strSql += ",tb1.J204105 as tb1_J204105" '5月 被保険者延月数 任継本人
        strSql += ",tb1.J204106 as tb1_J204106" '5月 被保険者延月数 任継家族
        strSql += ",tb1.J204107 as tb1_J204107" '5月 被保険者延月数 国保本人
        strSql += ",tb1.J204108 as tb1_J204108" '5月 被保険者延月数 国保家族
        strSql += ",tb1.J204109 as tb1_J204109" '5月 被保険者延月数 特定一般本人
        strSql += ",tb1.J204110 as tb1_J204110" '5月 被保険者延月数 特定一般家族
        strSql += ",tb1.J204111 as tb1_J204111" '5月 被保険者延月数 特定退職本人
        strSql += ",tb1.J204112 as tb1_J204112" '5月 被保険者延月数 特定退職家族
        strSql += ",tb1.J204113 as tb1_J204113" '5月 被保険者延月数 後期高齢本人
        strSql += ",tb1.J204114 as tb1_J204114" '5月 被保険者延月数 後期高齢家族
        strSql += ",tb1.J204115 as tb1_J204115" '5月 被保険者延月数 合計
        strSql += ",tb1.J204201 as tb1_J204201" '5月 被扶養者人数家族 一般
        strSql += ",tb1.J204202 as tb1_J204202" '5月 被扶養者人数家族 退職
        strSql += ",tb1.J204203 as tb1_J204203" '5月 被扶養者延月数家族 一般
        strSql += ",tb1.J204204 as tb1_J204204" '5月 被扶養者延月数家族 退職
        strSql += ",tb1.J204205 as tb1_J204205"
        strSql += ",tb1.J204206 as tb1_J204206"
        strSql += ",tb1.J204207 as tb1_J204207"
        strSql += ",tb1.J204208 as tb1_J204208"
        strSql += ",tb1.J204209 as tb1_J204209"
        strSql += ",tb1.J204210 as tb1_J204210"
        strSql += ",tb1.J204211 as tb1_J204211"
        strSql += ",tb1.J204212 as tb1_J204212"
        strSql += ",tb1.J204213 as tb1_J204213"
        strSql += ",tb1.J204214 as tb1_J204214"
        strSql += ",tb1.J204215 as tb1_J204215"
        strSql += ",tb1.J204401 as tb1_J204401" '5月 退職被転出者 本人
        strSql += ",tb1.J204402 as tb1_J204402" '5月 退職被転出者 家族
        strSql += ",tb1.J204403 as tb1_J204403" '5月 退職被転出者 現職本人
        strSql += ",tb1.J204404 as tb1_J204404" '5月 退職被転出者 現職家族
        strSql += ",tb1.J204405 as tb1_J204405" '5月 退職被転出者 任継本人
        strSql += ",tb1.J204406 as tb1_J204406" '5月 退職被転出者 任継家族
        strSql += ",tb1.J204407 as tb1_J204407" '5月 退職被転出者 国保本人
        strSql += ",tb1.J204408 as tb1_J204408" '5月 退職被転出者 国保家族
        strSql += ",tb1.J204409 as tb1_J204409" '5月 退職被転出者 特定一般本人
        strSql += ",tb1.J204410 as tb1_J204410" '5月 退職被転出者 特定一般家族
        strSql += ",tb1.J204411 as tb1_J204411" '5月 退職被転出者 特定退職本人
        strSql += ",tb1.J204412 as tb1_J204412" '5月 退職被転出者 特定退職家族
        strSql += ",tb1.J204413 as tb1_J204413" '5月 退職被転出者 後期高齢本人
        strSql += ",tb1.J204414 as tb1_J204414" '5月 退職被転出者 後期高齢家族
        strSql += ",tb1.J204415 as tb1_J204415" '5月 退職被転出者 合計
        strSql += ",tb1.J204501 as tb1_J204501"
        strSql += ",tb1.J204502 as tb1_J204502"
        strSql += ",tb1.J204503 as tb1_J204503"
        strSql += ",tb1.J204504 as tb1_J204504"
        strSql += ",tb1.J204505 as tb1_J204505"
        strSql += ",tb1.J204506 as tb1_J204506"
        strSql += ",tb1.J204507 as tb1_J204507"
        strSql += ",tb1.J204508 as tb1_J204508"
        strSql += ",tb1.J204509 as tb1_J204509"
        strSql += ",tb1.J204510 as tb1_J204510"
        strSql += ",tb1.J204511 as tb1_J204511"
        strSql += ",tb1.J204512 as tb1_J204512"
        strSql += ",tb1.J204513 as tb1_J204513"
        strSql += ",tb1.J204514 as tb1_J204514"
        strSql += ",tb1.J204515 as tb1_J204515"
        strSql += ",tb1.J204701 as tb1_J204701" '5月 後期高齢到達者 本人
        strSql += ",tb1.J204702 as tb1_J204702" '5月 後期高齢到達者 家族
        strSql += ",tb1.J204703 as tb1_J204703" '5月 後期高齢到達者 現職本人
        strSql += ",tb1.J204704 as tb1_J204704" '5月 後期高齢到達者 現職家族
        strSql += ",tb1.J204705 as tb1_J204705" '5月 後期高齢到達者 任継本人
        strSql += ",tb1.J204706 as tb1_J204706" '5月 後期高齢到達者 任継家族
        strSql += ",tb1.J204707 as tb1_J204707" '5月 後期高齢到達者 国保本人
        strSql += ",tb1.J204708 as tb1_J204708" '5月 後期高齢到達者 国保家族
        strSql += ",tb1.J204709 as tb1_J204709" '5月 後期高齢到達者 特定一般本人
        strSql += ",tb1.J204710 as tb1_J204710" '5月 後期高齢到達者 特定一般家族
        strSql += ",tb1.J204711 as tb1_J204711" '5月 後期高齢到達者 特定退職本人
        strSql += ",tb1.J204712 as tb1_J204712" '5月 後期高齢到達者 特定退職家族
        strSql += ",tb1.J204713 as tb1_J204713" '5月 後期高齢到達者 後期高齢本人
        strSql += ",tb1.J204714 as tb1_J204714" '5月 後期高齢到達者 後期高齢家族
        strSql += ",tb1.J204715 as tb1_J204715" '5月 後期高齢到達者 合計
        strSql += ",tb1.J204801 as tb1_J204801" '5月 退職到達者 本人
        strSql += ",tb1.J204802 as tb1_J204802" '5月 退職到達者 家族
        strSql += ",tb1.J204803 as tb1_J204803" '5月 退職到達者 現職本人
        strSql += ",tb1.J204804 as tb1_J204804" '5月 退職到達者 現職家族
        strSql += ",tb1.J204805 as tb1_J204805" '5月 退職到達者 任継本人
        strSql += ",tb1.J204806 as tb1_J204806" '5月 退職到達者 任継家族
        strSql += ",tb1.J204807 as tb1_J204807" '5月 退職到達者 国保本人
        strSql += ",tb1.J204808 as tb1_J204808" '5月 退職到達者 国保家族
        strSql += ",tb1.J204809 as tb1_J204809" '5月 退職到達者 特定一般本人
        strSql += ",tb1.J204810 as tb1_J204810" '5月 退職到達者 特定一般家族
        strSql += ",tb1.J204811 as tb1_J204811" '5月 退職到達者 特定退職本人
        strSql += ",tb1.J204812 as tb1_J204812" '5月 退職到達者 特定退職家族
        strSql += ",tb1.J204813 as tb1_J204813" '5月 退職到達者 後期高齢本人
        strSql += ",tb1.J204814 as tb1_J204814" '5月 退職到達者 後期高齢家族
        strSql += ",tb1.J204815 as tb1_J204815" '5月 退職到達者 合計

        '加入・脱退年月日の和暦
        strSql += ",gm10.GENGO as gm10_GENGO"
        ' The era year is the calendar year of J0012 minus the start year of its era plus one.
        ' Example: J0012 2020-03-01 in an era whose SDATE begins 2019 gives 2020 − 2019 + 1 = 2,
        ' printed as 2年3月1日, since FM drops leading zeros and padding. A null J0012 matches no
        ' GENGO row, so both era columns come back null.
        strSql += ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI"
        strSql += ",gm11.GENGO as gm11_GENGO"
        strSql += ",to_char(to_number(to_char(tb1.J0019,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0019,'FMMM月FMDD日') as gm11_WAREKI"

        'ヘッダー
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strSql += ", hm1.TNM as hm1_TNM"
        strSql += ", hm1.HNM as hm1_HNM"
        strSql += ", tm1.TNM as tm1_TNM"
        ' A positive oldhcd is shown in place of hcd. Both are padded to three digits, so 5 prints
        ' as 005.
        strSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSql += ", jm1.印刷F as jm1_印刷F"
        strSql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSql += ", gm1.GENGO as gm1_GENGO"
        strSql += ", gm1.SDATE as gm1_SDATE"
        strSql += ", gm2.GENGO as gm2_GENGO"
        strSql += ", gm2.SDATE as gm2_SDATE"
        strSql += ", gm3.GENGO as gm3_GENGO"
        strSql += ", gm3.SDATE as gm3_SDATE"

        ' The insurer number picks the month offset, and And binds tighter than Or here. Numbers
        ' 0, 1–299 and 999 go back three months and all others go back two. Example: gﾈﾝｹﾞﾂ
        ' 2019-06-01 gives 2019-03-01 for HCD 5 and 2019-04-01 for HCD 300.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is embedded with the default Date-to-string conversion, so the text the report
        ' gets follows the server's current culture.
        strSql += ",'" & stuki & "' as stuki"

        'from
        strSql += " from JISY07001 as tb1"
        strSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping removes duplicate status rows before the join, so each tb1 row gains at most
        ' one jm1 row unless 印刷F, ﾁｪｯｸ日付 or ﾁｪｯｸ時間 differ. DIV='J' sits in the join condition, not
        ' the WHERE clause, so insurers without a status row are still listed with null status
        ' columns.
        strSql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The era is chosen by a string range check on yyyyMMdd text, which orders correctly only
        ' because both sides are fixed-width 8-digit strings. If two GENGO rows cover the same
        ' date, every report row is duplicated.
        strSql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Matches the joining date's era the same way gm1–gm3 do, but per row from J0012 instead
        ' of a session date.
        strSql += " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')"
        strSql += " left join GENGO As gm11 On gm11.SDATE <= to_char(tb1.J0019, 'YYYYMMDD') AND gm11.EDATE >= to_char(tb1.J0019, 'YYYYMMDD')"

        'where
        strSql += "  where" _
        & " tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and " _
        & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
        & " and " _
        & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
        & " and " _
        & "  " & gikbn1.ToString() & " = 0" _
        & ") or ( " _
        & "(select SEL from 保険者マスタ where " _
        & " TCD = tb1.TCD " _
        & " and " _
        & " HCD = tb1.HCD) " _
        & " = 1 " _
        & " and " _
        & "  " & gikbn1.ToString() & "= 1))" _
        & " and " _
        & " tb1.HCD between 001 and 299" _
        & " and " _
        & " tb1.DIV = 04"

        'order
        strSql += " order by tb1.hcd"
        strSql += ";"

        Return strSql
    End Function

    ''' <summary>
    ''' Writes an inline script that shows pMsg1 and pMsg2 on two lines, joined by a JavaScript \n
    ''' escape.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim strMsg As String
        strMsg = "<script language=javascript>"
        strMsg = strMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg = strMsg & "</script>"
        'インターフェイスマスタから取得したメッセージを表示します。
        Response.Write(strMsg)

    End Sub

End Class
