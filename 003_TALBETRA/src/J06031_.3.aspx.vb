' Code-behind for a page that shows a cost breakdown table (total) for one prefecture, insurer,
' fiscal year and claim division. On every request it needs the parameter structure in
' Session("Param"), copies its values into page-level fields and builds a check key from them. On
' the first request only, it locks the computed grid cells, adds select-on-focus to the text
' boxes, and fills in the headings and the prefecture and insurer names. It then loads the stored
' row through Data_Set and moves focus to the first editable text box. Data_Set runs the query
' text that Sql_Select_Set returns and passes the first row to Gamen_Set, which writes it into the
' controls.
Imports System.Data.Odbc

Partial Public Class J06031画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included. The session check and the copying of parameters
    ''' into fields happen each time, so handlers that run later in the page life cycle can read
    ''' those fields. Everything inside the Not IsPostBack block happens only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' tc and xc are declared As Object so the focus search below can read Visible and ReadOnly
        ' and call Focus on any control without a cast. This relies on late binding.
        Dim tc As Object 　　' 親 Control.
        Dim xc As Object 　　' 所属 TextBox Control.

        ' Without the session parameter structure the page cannot know which insurer or period to
        ' show, so it sends the user to the login page in timeout mode. Response.Redirect ends the
        ' current response, so the code after it does not run in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is the shared parameter structure. Every page-level g-field below is read from
            ' it, so it must be assigned before those lines run.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '//パラメータのセット
        guserid = pm.guserid                            'ユーザーID
        ' The prefecture and insurer numbers are copied from pm here. They are later formatted
        ' into the check key, into the TCD and HCD labels, and into the name lookups.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ           '//登録用保険者
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ             '//登録用保険者
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ             '//年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ             '//年度
        gdiv = pm.gdiv                  '//請求区分
        gmenu = pm.gmenu                '//メニューフラグ
        gikbn1 = pm.gikbn1              '//医科電算・紙
        gikbn2 = pm.gikbn2              '//医科電算・紙
        gikbn3 = pm.gikbn3              '//医科電算・紙
        gskbn1 = pm.gskbn1              '//柔整電算・紙
        gskbn2 = pm.gskbn2              '//柔整電算・紙
        gskbn3 = pm.gskbn3              '//柔整電算・紙

        ' Builds the check key by joining five parts: the fiscal year as four digits, the
        ' year-month as six digits, the prefecture number padded to 2 digits, the insurer number
        ' padded to 3, and the division padded to 2. For example, prefecture 1, insurer 5 and
        ' division 2 add "01", "005" and "02" after the ten date digits, for 17 characters in all.
        ' A number wider than its pad width is written in full, which makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'セッション情報の引き継ぎ
        If Not Session.Item("UpdChk") Is Nothing Then
            ' Restores the update-check string array from the session when one is present. If the
            ' session has none, gupdchk keeps whatever value the field already holds.
            gupdchk = CType(Session.Item("UpdChk"), String())
        End If

        ' The setup below runs only on the first request. On postbacks, the control settings made
        ' here and the values the user typed are carried by ASP.NET page state and are not set up
        ' again.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When the parameter structure marks the data as locked (gLock = 1), the page becomes
            ' view-only. The save and check buttons are hidden, and the back button's confirm
            ' prompt is cleared, so leaving the page asks nothing.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO is hidden here and again after its text is filled in below. The fiscal-year
            ' wording the user sees comes from the 見出し heading instead.
            NENDO.Visible = False

            ' The boxes made ReadOnly here are display-only cells for sections 1 through 5. Their
            ' values come from Data_Set and Gamen_Set, not from typing. The boxes in each row
            ' numbered 2xx, 7xx and 8xx are not listed here, so they stay editable.
            J1021.ReadOnly = True
            J1031.ReadOnly = True
            J104001.ReadOnly = True
            J104101.ReadOnly = True
            J104401.ReadOnly = True
            J104501.ReadOnly = True
            J104002.ReadOnly = True
            J104102.ReadOnly = True
            J104402.ReadOnly = True
            J104502.ReadOnly = True
            J104003.ReadOnly = True
            J104103.ReadOnly = True
            J104403.ReadOnly = True
            J104503.ReadOnly = True
            J104004.ReadOnly = True
            J104104.ReadOnly = True
            J104404.ReadOnly = True
            J104504.ReadOnly = True
            J104005.ReadOnly = True
            J104105.ReadOnly = True
            J104405.ReadOnly = True
            J104505.ReadOnly = True
            J104006.ReadOnly = True
            J104106.ReadOnly = True
            J104406.ReadOnly = True
            J104506.ReadOnly = True
            J104007.ReadOnly = True
            J104107.ReadOnly = True
            J104407.ReadOnly = True
            J104507.ReadOnly = True
            J104008.ReadOnly = True
            J104108.ReadOnly = True
            J104408.ReadOnly = True
            J104508.ReadOnly = True
            J104009.ReadOnly = True
            J104109.ReadOnly = True
            J104409.ReadOnly = True
            J104509.ReadOnly = True
            J1201.ReadOnly = True
            J1202.ReadOnly = True
            J1207.ReadOnly = True
            J1208.ReadOnly = True
            J1205.ReadOnly = True
            J1211.ReadOnly = True
            J1215.ReadOnly = True
            J2021.ReadOnly = True
            J2031.ReadOnly = True
            J204001.ReadOnly = True
            J204101.ReadOnly = True
            ' Each J2001nn box in section 2 is both read-only and hidden. It still takes part in
            ' the page, so any value Gamen_Set writes to it is kept even though the user cannot
            ' see it.
            J200101.ReadOnly = True
            J200101.Visible = False
            J204401.ReadOnly = True
            J204501.ReadOnly = True
            J204002.ReadOnly = True
            J204102.ReadOnly = True
            J200102.ReadOnly = True
            J200102.Visible = False
            J204402.ReadOnly = True
            J204502.ReadOnly = True
            J204003.ReadOnly = True
            J204103.ReadOnly = True
            J200103.ReadOnly = True
            J200103.Visible = False
            J204403.ReadOnly = True
            J204503.ReadOnly = True
            J204004.ReadOnly = True
            J204104.ReadOnly = True
            J200104.ReadOnly = True
            J200104.Visible = False
            J204404.ReadOnly = True
            J204504.ReadOnly = True
            J204005.ReadOnly = True
            J204105.ReadOnly = True
            J200105.ReadOnly = True
            J200105.Visible = False
            J204405.ReadOnly = True
            J204505.ReadOnly = True
            J204006.ReadOnly = True
            J204106.ReadOnly = True
            J200106.ReadOnly = True
            J200106.Visible = False
            J204406.ReadOnly = True
            J204506.ReadOnly = True
            J204007.ReadOnly = True
            J204107.ReadOnly = True
            J200107.ReadOnly = True
            J200107.Visible = False
            J204407.ReadOnly = True
            J204507.ReadOnly = True
            J204008.ReadOnly = True
            J204108.ReadOnly = True
            J200108.ReadOnly = True
            J200108.Visible = False
            J204408.ReadOnly = True
            J204508.ReadOnly = True
            J204009.ReadOnly = True
            J204109.ReadOnly = True
            J200109.ReadOnly = True
            J200109.Visible = False
            J204409.ReadOnly = True
            J204509.ReadOnly = True
            J2201.ReadOnly = True
            J2202.ReadOnly = True
            J2207.ReadOnly = True
            J2208.ReadOnly = True
            J2205.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True
            J3021.ReadOnly = True
            J3031.ReadOnly = True
            J304001.ReadOnly = True
            J304101.ReadOnly = True
            J304401.ReadOnly = True
            J304501.ReadOnly = True
            J304002.ReadOnly = True
            J304102.ReadOnly = True
            J304402.ReadOnly = True
            J304502.ReadOnly = True
            J304003.ReadOnly = True
            J304103.ReadOnly = True
            J304403.ReadOnly = True
            J304503.ReadOnly = True
            J304004.ReadOnly = True
            J304104.ReadOnly = True
            J304404.ReadOnly = True
            J304504.ReadOnly = True
            J304005.ReadOnly = True
            J304105.ReadOnly = True
            J304405.ReadOnly = True
            J304505.ReadOnly = True
            J304006.ReadOnly = True
            J304106.ReadOnly = True
            J304406.ReadOnly = True
            J304506.ReadOnly = True
            J304007.ReadOnly = True
            J304107.ReadOnly = True
            J304407.ReadOnly = True
            J304507.ReadOnly = True
            J3201.ReadOnly = True
            J3202.ReadOnly = True
            J3207.ReadOnly = True
            J3208.ReadOnly = True
            J3205.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True
            J4021.ReadOnly = True
            J4031.ReadOnly = True
            J404001.ReadOnly = True
            J404101.ReadOnly = True
            J404401.ReadOnly = True
            J404501.ReadOnly = True
            J404002.ReadOnly = True
            J404102.ReadOnly = True
            J404402.ReadOnly = True
            J404502.ReadOnly = True
            J404003.ReadOnly = True
            J404103.ReadOnly = True
            J404403.ReadOnly = True
            J404503.ReadOnly = True
            J404004.ReadOnly = True
            J404104.ReadOnly = True
            J404404.ReadOnly = True
            J404504.ReadOnly = True
            J404005.ReadOnly = True
            J404105.ReadOnly = True
            J404405.ReadOnly = True
            J404505.ReadOnly = True
            J404006.ReadOnly = True
            J404106.ReadOnly = True
            J404406.ReadOnly = True
            J404506.ReadOnly = True
            J404007.ReadOnly = True
            J404107.ReadOnly = True
            J404407.ReadOnly = True
            J404507.ReadOnly = True
            J4201.ReadOnly = True
            J4202.ReadOnly = True
            J4207.ReadOnly = True
            J4208.ReadOnly = True
            J4205.ReadOnly = True
            J4211.ReadOnly = True
            J4215.ReadOnly = True
            ' Section 5 has only these summary cells; there are no per-row blocks like those in
            ' sections 1 to 4. The J*191 boxes that follow are one read-only cell for each of
            ' sections 1 through 5.
            J5211.ReadOnly = True
            J5212.ReadOnly = True
            J5217.ReadOnly = True
            J5219.ReadOnly = True
            J5215.ReadOnly = True
            J5213.ReadOnly = True
            J5218.ReadOnly = True
            J5220.ReadOnly = True
            J1191.ReadOnly = True
            J2191.ReadOnly = True
            J3191.ReadOnly = True
            J4191.ReadOnly = True
            J5191.ReadOnly = True

            ' Adding onfocus="this.select();" makes the browser select the whole content when a
            ' box gets focus, so typing replaces the old value instead of adding to it. It is
            ' added to read-only boxes as well, which makes their values easy to copy.
            J0011.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0020.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0024.Attributes.Add("onfocus", "this.select();")
            J1021.Attributes.Add("onfocus", "this.select();")
            J1031.Attributes.Add("onfocus", "this.select();")
            J104001.Attributes.Add("onfocus", "this.select();")
            J104101.Attributes.Add("onfocus", "this.select();")
            ' J104201, J104701 and J104801 (and the same pattern for rows 02 to 09 and for
            ' sections 2 to 4) were not made ReadOnly above. These are the boxes the user actually
            ' types into.
            J104201.Attributes.Add("onfocus", "this.select();")
            J104701.Attributes.Add("onfocus", "this.select();")
            J104801.Attributes.Add("onfocus", "this.select();")
            J104401.Attributes.Add("onfocus", "this.select();")
            J104501.Attributes.Add("onfocus", "this.select();")
            J104002.Attributes.Add("onfocus", "this.select();")
            J104102.Attributes.Add("onfocus", "this.select();")
            J104202.Attributes.Add("onfocus", "this.select();")
            J104702.Attributes.Add("onfocus", "this.select();")
            J104802.Attributes.Add("onfocus", "this.select();")
            J104402.Attributes.Add("onfocus", "this.select();")
            J104502.Attributes.Add("onfocus", "this.select();")
            J104003.Attributes.Add("onfocus", "this.select();")
            J104103.Attributes.Add("onfocus", "this.select();")
            J104203.Attributes.Add("onfocus", "this.select();")
            J104703.Attributes.Add("onfocus", "this.select();")
            J104803.Attributes.Add("onfocus", "this.select();")
            J104403.Attributes.Add("onfocus", "this.select();")
            J104503.Attributes.Add("onfocus", "this.select();")
            J104004.Attributes.Add("onfocus", "this.select();")
            J104104.Attributes.Add("onfocus", "this.select();")
            J104204.Attributes.Add("onfocus", "this.select();")
            J104704.Attributes.Add("onfocus", "this.select();")
            J104804.Attributes.Add("onfocus", "this.select();")
            J104404.Attributes.Add("onfocus", "this.select();")
            J104504.Attributes.Add("onfocus", "this.select();")
            J104005.Attributes.Add("onfocus", "this.select();")
            J104105.Attributes.Add("onfocus", "this.select();")
            J104205.Attributes.Add("onfocus", "this.select();")
            J104705.Attributes.Add("onfocus", "this.select();")
            J104805.Attributes.Add("onfocus", "this.select();")
            J104405.Attributes.Add("onfocus", "this.select();")
            J104505.Attributes.Add("onfocus", "this.select();")
            J104006.Attributes.Add("onfocus", "this.select();")
            J104106.Attributes.Add("onfocus", "this.select();")
            J104206.Attributes.Add("onfocus", "this.select();")
            J104706.Attributes.Add("onfocus", "this.select();")
            J104806.Attributes.Add("onfocus", "this.select();")
            J104406.Attributes.Add("onfocus", "this.select();")
            J104506.Attributes.Add("onfocus", "this.select();")
            J104007.Attributes.Add("onfocus", "this.select();")
            J104107.Attributes.Add("onfocus", "this.select();")
            J104207.Attributes.Add("onfocus", "this.select();")
            J104707.Attributes.Add("onfocus", "this.select();")
            J104807.Attributes.Add("onfocus", "this.select();")
            J104407.Attributes.Add("onfocus", "this.select();")
            J104507.Attributes.Add("onfocus", "this.select();")
            J104008.Attributes.Add("onfocus", "this.select();")
            J104108.Attributes.Add("onfocus", "this.select();")
            J104208.Attributes.Add("onfocus", "this.select();")
            J104708.Attributes.Add("onfocus", "this.select();")
            J104808.Attributes.Add("onfocus", "this.select();")
            J104408.Attributes.Add("onfocus", "this.select();")
            J104508.Attributes.Add("onfocus", "this.select();")
            J104009.Attributes.Add("onfocus", "this.select();")
            J104109.Attributes.Add("onfocus", "this.select();")
            J104209.Attributes.Add("onfocus", "this.select();")
            J104709.Attributes.Add("onfocus", "this.select();")
            J104809.Attributes.Add("onfocus", "this.select();")
            J104409.Attributes.Add("onfocus", "this.select();")
            J104509.Attributes.Add("onfocus", "this.select();")
            J1201.Attributes.Add("onfocus", "this.select();")
            J1202.Attributes.Add("onfocus", "this.select();")
            J1207.Attributes.Add("onfocus", "this.select();")
            J1208.Attributes.Add("onfocus", "this.select();")
            J1205.Attributes.Add("onfocus", "this.select();")
            J1211.Attributes.Add("onfocus", "this.select();")
            ' J1212, J1217 and J1218 get select-on-focus but are not in the ReadOnly list, unlike
            ' J1201 to J1215 and J1211. So they are editable summary inputs. Sections 2 to 4 use
            ' the same pattern with x212, x217 and x218.
            J1212.Attributes.Add("onfocus", "this.select();")
            J1217.Attributes.Add("onfocus", "this.select();")
            J1218.Attributes.Add("onfocus", "this.select();")
            J1215.Attributes.Add("onfocus", "this.select();")
            J2021.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J200101.Attributes.Add("onfocus", "this.select();")
            J204201.Attributes.Add("onfocus", "this.select();")
            J204701.Attributes.Add("onfocus", "this.select();")
            J204801.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J200102.Attributes.Add("onfocus", "this.select();")
            J204202.Attributes.Add("onfocus", "this.select();")
            J204702.Attributes.Add("onfocus", "this.select();")
            J204802.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J200103.Attributes.Add("onfocus", "this.select();")
            J204203.Attributes.Add("onfocus", "this.select();")
            J204703.Attributes.Add("onfocus", "this.select();")
            J204803.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J200104.Attributes.Add("onfocus", "this.select();")
            J204204.Attributes.Add("onfocus", "this.select();")
            J204704.Attributes.Add("onfocus", "this.select();")
            J204804.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J200105.Attributes.Add("onfocus", "this.select();")
            J204205.Attributes.Add("onfocus", "this.select();")
            J204705.Attributes.Add("onfocus", "this.select();")
            J204805.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J200106.Attributes.Add("onfocus", "this.select();")
            J204206.Attributes.Add("onfocus", "this.select();")
            J204706.Attributes.Add("onfocus", "this.select();")
            J204806.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J200107.Attributes.Add("onfocus", "this.select();")
            J204207.Attributes.Add("onfocus", "this.select();")
            J204707.Attributes.Add("onfocus", "this.select();")
            J204807.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J204008.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J200108.Attributes.Add("onfocus", "this.select();")
            J204208.Attributes.Add("onfocus", "this.select();")
            J204708.Attributes.Add("onfocus", "this.select();")
            J204808.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")
            J204009.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J200109.Attributes.Add("onfocus", "this.select();")
            J204209.Attributes.Add("onfocus", "this.select();")
            J204709.Attributes.Add("onfocus", "this.select();")
            J204809.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")
            J2201.Attributes.Add("onfocus", "this.select();")
            J2202.Attributes.Add("onfocus", "this.select();")
            J2207.Attributes.Add("onfocus", "this.select();")
            J2208.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2211.Attributes.Add("onfocus", "this.select();")
            J2212.Attributes.Add("onfocus", "this.select();")
            J2217.Attributes.Add("onfocus", "this.select();")
            J2218.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J304001.Attributes.Add("onfocus", "this.select();")
            J304101.Attributes.Add("onfocus", "this.select();")
            J304201.Attributes.Add("onfocus", "this.select();")
            J304701.Attributes.Add("onfocus", "this.select();")
            J304801.Attributes.Add("onfocus", "this.select();")
            J304401.Attributes.Add("onfocus", "this.select();")
            J304501.Attributes.Add("onfocus", "this.select();")
            J304002.Attributes.Add("onfocus", "this.select();")
            J304102.Attributes.Add("onfocus", "this.select();")
            J304202.Attributes.Add("onfocus", "this.select();")
            J304702.Attributes.Add("onfocus", "this.select();")
            J304802.Attributes.Add("onfocus", "this.select();")
            J304402.Attributes.Add("onfocus", "this.select();")
            J304502.Attributes.Add("onfocus", "this.select();")
            J304003.Attributes.Add("onfocus", "this.select();")
            J304103.Attributes.Add("onfocus", "this.select();")
            J304203.Attributes.Add("onfocus", "this.select();")
            J304703.Attributes.Add("onfocus", "this.select();")
            J304803.Attributes.Add("onfocus", "this.select();")
            J304403.Attributes.Add("onfocus", "this.select();")
            J304503.Attributes.Add("onfocus", "this.select();")
            J304004.Attributes.Add("onfocus", "this.select();")
            J304104.Attributes.Add("onfocus", "this.select();")
            J304204.Attributes.Add("onfocus", "this.select();")
            J304704.Attributes.Add("onfocus", "this.select();")
            J304804.Attributes.Add("onfocus", "this.select();")
            J304404.Attributes.Add("onfocus", "this.select();")
            J304504.Attributes.Add("onfocus", "this.select();")
            J304005.Attributes.Add("onfocus", "this.select();")
            J304105.Attributes.Add("onfocus", "this.select();")
            J304205.Attributes.Add("onfocus", "this.select();")
            J304705.Attributes.Add("onfocus", "this.select();")
            J304805.Attributes.Add("onfocus", "this.select();")
            J304405.Attributes.Add("onfocus", "this.select();")
            J304505.Attributes.Add("onfocus", "this.select();")
            J304006.Attributes.Add("onfocus", "this.select();")
            J304106.Attributes.Add("onfocus", "this.select();")
            J304206.Attributes.Add("onfocus", "this.select();")
            J304706.Attributes.Add("onfocus", "this.select();")
            J304806.Attributes.Add("onfocus", "this.select();")
            J304406.Attributes.Add("onfocus", "this.select();")
            J304506.Attributes.Add("onfocus", "this.select();")
            J304007.Attributes.Add("onfocus", "this.select();")
            J304107.Attributes.Add("onfocus", "this.select();")
            J304207.Attributes.Add("onfocus", "this.select();")
            J304707.Attributes.Add("onfocus", "this.select();")
            J304807.Attributes.Add("onfocus", "this.select();")
            J304407.Attributes.Add("onfocus", "this.select();")
            J304507.Attributes.Add("onfocus", "this.select();")
            J3201.Attributes.Add("onfocus", "this.select();")
            J3202.Attributes.Add("onfocus", "this.select();")
            J3207.Attributes.Add("onfocus", "this.select();")
            J3208.Attributes.Add("onfocus", "this.select();")
            J3205.Attributes.Add("onfocus", "this.select();")
            J3211.Attributes.Add("onfocus", "this.select();")
            J3212.Attributes.Add("onfocus", "this.select();")
            J3217.Attributes.Add("onfocus", "this.select();")
            J3218.Attributes.Add("onfocus", "this.select();")
            J3215.Attributes.Add("onfocus", "this.select();")
            J4021.Attributes.Add("onfocus", "this.select();")
            J4031.Attributes.Add("onfocus", "this.select();")
            J404001.Attributes.Add("onfocus", "this.select();")
            J404101.Attributes.Add("onfocus", "this.select();")
            J404201.Attributes.Add("onfocus", "this.select();")
            J404701.Attributes.Add("onfocus", "this.select();")
            J404801.Attributes.Add("onfocus", "this.select();")
            J404401.Attributes.Add("onfocus", "this.select();")
            J404501.Attributes.Add("onfocus", "this.select();")
            J404002.Attributes.Add("onfocus", "this.select();")
            J404102.Attributes.Add("onfocus", "this.select();")
            J404202.Attributes.Add("onfocus", "this.select();")
            J404702.Attributes.Add("onfocus", "this.select();")
            J404802.Attributes.Add("onfocus", "this.select();")
            J404402.Attributes.Add("onfocus", "this.select();")
            J404502.Attributes.Add("onfocus", "this.select();")
            J404003.Attributes.Add("onfocus", "this.select();")
            J404103.Attributes.Add("onfocus", "this.select();")
            J404203.Attributes.Add("onfocus", "this.select();")
            J404703.Attributes.Add("onfocus", "this.select();")
            J404803.Attributes.Add("onfocus", "this.select();")
            J404403.Attributes.Add("onfocus", "this.select();")
            J404503.Attributes.Add("onfocus", "this.select();")
            J404004.Attributes.Add("onfocus", "this.select();")
            J404104.Attributes.Add("onfocus", "this.select();")
            J404204.Attributes.Add("onfocus", "this.select();")
            J404704.Attributes.Add("onfocus", "this.select();")
            J404804.Attributes.Add("onfocus", "this.select();")
            J404404.Attributes.Add("onfocus", "this.select();")
            J404504.Attributes.Add("onfocus", "this.select();")
            J404005.Attributes.Add("onfocus", "this.select();")
            J404105.Attributes.Add("onfocus", "this.select();")
            J404205.Attributes.Add("onfocus", "this.select();")
            J404705.Attributes.Add("onfocus", "this.select();")
            J404805.Attributes.Add("onfocus", "this.select();")
            J404405.Attributes.Add("onfocus", "this.select();")
            J404505.Attributes.Add("onfocus", "this.select();")
            J404006.Attributes.Add("onfocus", "this.select();")
            J404106.Attributes.Add("onfocus", "this.select();")
            J404206.Attributes.Add("onfocus", "this.select();")
            J404706.Attributes.Add("onfocus", "this.select();")
            J404806.Attributes.Add("onfocus", "this.select();")
            J404406.Attributes.Add("onfocus", "this.select();")
            J404506.Attributes.Add("onfocus", "this.select();")
            J404007.Attributes.Add("onfocus", "this.select();")
            J404107.Attributes.Add("onfocus", "this.select();")
            J404207.Attributes.Add("onfocus", "this.select();")
            J404707.Attributes.Add("onfocus", "this.select();")
            J404807.Attributes.Add("onfocus", "this.select();")
            J404407.Attributes.Add("onfocus", "this.select();")
            J404507.Attributes.Add("onfocus", "this.select();")
            J4201.Attributes.Add("onfocus", "this.select();")
            J4202.Attributes.Add("onfocus", "this.select();")
            J4207.Attributes.Add("onfocus", "this.select();")
            J4208.Attributes.Add("onfocus", "this.select();")
            J4205.Attributes.Add("onfocus", "this.select();")
            J4211.Attributes.Add("onfocus", "this.select();")
            J4212.Attributes.Add("onfocus", "this.select();")
            J4217.Attributes.Add("onfocus", "this.select();")
            J4218.Attributes.Add("onfocus", "this.select();")
            J4215.Attributes.Add("onfocus", "this.select();")
            J5211.Attributes.Add("onfocus", "this.select();")
            J5212.Attributes.Add("onfocus", "this.select();")
            J5217.Attributes.Add("onfocus", "this.select();")
            J5219.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")
            J5213.Attributes.Add("onfocus", "this.select();")
            J5218.Attributes.Add("onfocus", "this.select();")
            J5220.Attributes.Add("onfocus", "this.select();")
            J1191.Attributes.Add("onfocus", "this.select();")
            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J4191.Attributes.Add("onfocus", "this.select();")
            J5191.Attributes.Add("onfocus", "this.select();")

            ' Text008 sits outside the J-numbered grid but gets the same select-on-focus
            ' behaviour.
            Text008.Attributes.Add("onfocus", "this.select();")

            ' cm.GetWareki receives the fiscal year formatted as yyyyMMdd and returns its Japanese
            ' era form, and "年度" is added after it. The visible heading on the next line uses
            ' cm.GetWarekiR in the same way.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（合計）"

            ' The "00" custom format pads the prefecture number to two digits; for example, 1
            ' becomes "01". The same padded text is used both as the label and inside the
            ' master-table filter on the next line.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' Looks up the prefecture name in 都道府県ﾏｽﾀ with a filter built by joining strings, for
            ' example "TCD = 01". The value comes from the session structure, not from user input.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            ' The "000" format pads the insurer number to three digits; for example, 5 becomes
            ' "005". The insurer lookup below filters on both HCD and TCD, because an insurer code
            ' alone is not assumed to be unique across prefectures.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Loads the stored values into the grid before the focus search runs, so the search
            ' sees controls whose values Gamen_Set has already filled in. The Boolean result is
            ' ignored here; a failure has already been reported inside Data_Set.
            Call Data_Set()
            ' The focus search looks only two levels down: each top-level page control, then its
            ' direct children. A text box nested deeper, for example inside a panel within the
            ' form, is not considered. Comparing the full type name matches only exact TextBox
            ' controls, not subclasses.
            For Each tc In Page.Controls
                For Each xc In tc.Controls
                    If xc.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' Only a box that is visible and not read-only can take the first focus.
                        ' This skips the locked display cells and the hidden J2001nn boxes. Exit
                        ' For leaves only the inner loop, and the outer loop then moves on to the
                        ' next top-level control.
                        If xc.Visible = True And xc.ReadOnly = False Then    '第1初期項目へフォーカスセット
                            xc.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub


    ''' <summary>
    ''' Returns True when the query ran and the reader was closed without an exception, whether or
    ''' not a row was found. It returns False after any exception, once the error has been shown and
    ''' the connection released.
    ''' </summary>
    Private Function Data_Set() As Boolean

        ' The reader starts as Nothing so the Catch block can tell whether ExecuteSql2 had already
        ' returned a reader before it disposes of it.
        Dim OdbcReader As OdbcDataReader = Nothing
        Dim sysDate As String = ""
        Dim cndb As OdbcDbIf = New OdbcDbIf
        ' The result defaults to False, so every early exit through the Catch block reports
        ' failure.
        Data_Set = False
        ' Despite its name, sysDate holds the full SQL text produced by Sql_Select_Set, which is
        ' then passed to ExecuteSql2 as the query.
        sysDate = Sql_Select_Set()           '処理月指定

        Try
            ' Opens the connection through the OdbcDbIf wrapper. Any failure here goes straight to
            ' the Catch block, where the result is still False.
            Call cndb.Connect("kokuho", "kokuho", "<password>", -1)
            OdbcReader = cndb.ExecuteSql2(sysDate, -1)
            ' Only the first row is read and handed to Gamen_Set, which fills the controls from
            ' it. If the query returns no rows, the controls keep their markup defaults and the
            ' method still returns True.
            If OdbcReader.HasRows() = True Then
                OdbcReader.Read()
                Gamen_Set(OdbcReader)

            End If
            ' The connection is closed before the reader is disposed of; both happen only on the
            ' success path. On the exception path the same cleanup is repeated in the Catch block.
            cndb.Disconnect()
            OdbcReader.Dispose()

            ' This is reached only after the query, the optional screen fill and the cleanup have
            ' all finished without an exception.
            Data_Set = True
        Catch ex As Exception
            ' Reports the error through JMsgBox, labelled with this method's name and the
            ' exception message.
            JMsgBox("Data_Set", ex.Message)
            ' The cleanup is wrapped in its own Try with an empty Catch so that an error while
            ' disposing of or disconnecting cannot replace the original exception, which has
            ' already been reported.
            Try
                If Not OdbcReader Is Nothing Then OdbcReader.Dispose()
                cndb.Disconnect()
            Catch
            End Try
            ' Leaves with Data_Set still False, so a caller that checks the result can tell that
            ' loading failed.
            Exit Function
        End Try
    End Function

End Class
