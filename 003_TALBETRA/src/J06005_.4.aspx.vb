' Drives one entry screen for a single record keyed by the session's prefecture code, insurer
' code, year, month and division. Page_Load copies those keys from the session parameter object.
' On the first request it locks most fields, fills the headings and name labels, loads the record
' with Data_Set and focuses the first editable text box. Data_Set and Data_Update each have two
' overloads: one opens and closes its own connection and shows errors to the user, and the other
' works on a connection passed in and logs and rethrows errors. The gupdchk array carries update
' stamps between requests through Session("UpdChk"), and Data_Update refreshes it only when
' neither update statement returns 0. Data_Check runs the ClsCheck routines over the same keys,
' marks J5191MK with "ERR" when a given error row exists, and opens the error print page after
' storing gikbn1 = 2 in the session.
Partial Public Class J06005画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request: the session check and the copies from pm happen each time, while
    ''' control setup, labels and data loading are limited to the first request. The check key
    ''' gchkkey joins the 4-digit year of gﾈﾝﾄﾞ, the 6-digit year and month of gﾈﾝｹﾞﾂ, and the
    ''' prefecture, insurer and division codes padded to 2, 3 and 2 digits. That makes 4 + 6 + 2 + 3
    ''' + 2 = 17 characters, and prefecture 7, insurer 5 and division 1 contribute "07", "005" and
    ''' "01". A code wider than its padding, such as insurer 1234, is written in full and lengthens
    ''' the key.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect with only a URL ends the response, so the lines below never run with
        ' pm unset.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is a page field, so Data_Check later changes this same object and stores it back
            ' under "Param".
            pm = Session("Param")
        End If

        ' These values are copied from the session parameters on every request, including
        ' postbacks.
        guserid = pm.guserid
        ' The prefecture and insurer codes, year, month and division copied here are the keys that
        ' the lookups, gchkkey and Data_Check's ClsCheck instance all use.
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

        'キー設定
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' When UpdChk is absent, gupdchk keeps the value it already has.
        If Not Session("UpdChk") Is Nothing Then
            ' Data_Update stores its stamp array under "UpdChk", so on the request after a save
            ' gupdchk comes back holding that stamp in all three slots.
            gupdchk = Session("UpdChk")
        End If

        ' Control setup and data loading run only on the first request. Postbacks keep the values
        ' already on the page.
        If Not IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A locked record hides the register and check buttons. The leave confirmation is
            ' removed because nothing can be registered.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '項目制御
            J1021.ReadOnly = True
            ' J1 has two single fields (021 and 031), a grid of 04 fields in four columns (0 to
            ' 01, 1 to 01, 4 to 01 and 5 to 01) for rows 01 to 15, and the totals 201, 205, 211
            ' and 215, all locked.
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
            J104010.ReadOnly = True
            J104110.ReadOnly = True
            J104410.ReadOnly = True
            J104510.ReadOnly = True
            J104011.ReadOnly = True
            J104111.ReadOnly = True
            J104411.ReadOnly = True
            J104511.ReadOnly = True
            J104012.ReadOnly = True
            J104112.ReadOnly = True
            J104412.ReadOnly = True
            J104512.ReadOnly = True
            J104013.ReadOnly = True
            J104113.ReadOnly = True
            J104413.ReadOnly = True
            J104513.ReadOnly = True
            J104014.ReadOnly = True
            J104114.ReadOnly = True
            J104414.ReadOnly = True
            J104514.ReadOnly = True
            J104015.ReadOnly = True
            J104115.ReadOnly = True
            J104415.ReadOnly = True
            J104515.ReadOnly = True
            J1201.ReadOnly = True
            J1205.ReadOnly = True
            J1211.ReadOnly = True
            J1215.ReadOnly = True
            ' The J2 block repeats J1's layout, but its 04 grid stops at row 09 instead of 15; the
            ' J3 and J4 blocks below follow this shorter pattern too.
            J2021.ReadOnly = True
            J2031.ReadOnly = True
            J204001.ReadOnly = True
            J204101.ReadOnly = True
            J204401.ReadOnly = True
            J204501.ReadOnly = True
            J204002.ReadOnly = True
            J204102.ReadOnly = True
            J204402.ReadOnly = True
            J204502.ReadOnly = True
            J204003.ReadOnly = True
            J204103.ReadOnly = True
            J204403.ReadOnly = True
            J204503.ReadOnly = True
            J204004.ReadOnly = True
            J204104.ReadOnly = True
            J204404.ReadOnly = True
            J204504.ReadOnly = True
            J204005.ReadOnly = True
            J204105.ReadOnly = True
            J204405.ReadOnly = True
            J204505.ReadOnly = True
            J204006.ReadOnly = True
            J204106.ReadOnly = True
            J204406.ReadOnly = True
            J204506.ReadOnly = True
            J204007.ReadOnly = True
            J204107.ReadOnly = True
            J204407.ReadOnly = True
            J204507.ReadOnly = True
            J204008.ReadOnly = True
            J204108.ReadOnly = True
            J204408.ReadOnly = True
            J204508.ReadOnly = True
            J204009.ReadOnly = True
            J204109.ReadOnly = True
            J204409.ReadOnly = True
            J204509.ReadOnly = True
            J2201.ReadOnly = True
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
            J304008.ReadOnly = True
            J304108.ReadOnly = True
            J304408.ReadOnly = True
            J304508.ReadOnly = True
            J304009.ReadOnly = True
            J304109.ReadOnly = True
            J304409.ReadOnly = True
            J304509.ReadOnly = True


            J3201.ReadOnly = True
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
            J404008.ReadOnly = True
            J404108.ReadOnly = True
            J404408.ReadOnly = True
            J404508.ReadOnly = True
            J404009.ReadOnly = True
            J404109.ReadOnly = True
            J404409.ReadOnly = True
            J404509.ReadOnly = True
            J4201.ReadOnly = True
            J4205.ReadOnly = True
            J4211.ReadOnly = True
            J4215.ReadOnly = True

            ' The J5 group only has 211, 215 and 191 locked. It has no 021, 031 or 04 grid fields
            ' in this list.
            J5211.ReadOnly = True
            J5215.ReadOnly = True

            J5191.ReadOnly = True


            ' Selecting the whole value on focus makes typing replace it rather than append to it.
            J1021.Attributes.Add("onfocus", "this.select();")
            J1031.Attributes.Add("onfocus", "this.select();")
            J104001.Attributes.Add("onfocus", "this.select();")
            J104101.Attributes.Add("onfocus", "this.select();")
            J104401.Attributes.Add("onfocus", "this.select();")
            J104501.Attributes.Add("onfocus", "this.select();")
            J104002.Attributes.Add("onfocus", "this.select();")
            J104102.Attributes.Add("onfocus", "this.select();")
            J104402.Attributes.Add("onfocus", "this.select();")
            J104502.Attributes.Add("onfocus", "this.select();")
            J104003.Attributes.Add("onfocus", "this.select();")
            J104103.Attributes.Add("onfocus", "this.select();")
            J104403.Attributes.Add("onfocus", "this.select();")
            J104503.Attributes.Add("onfocus", "this.select();")
            J104004.Attributes.Add("onfocus", "this.select();")
            J104104.Attributes.Add("onfocus", "this.select();")
            J104404.Attributes.Add("onfocus", "this.select();")
            J104504.Attributes.Add("onfocus", "this.select();")
            J104005.Attributes.Add("onfocus", "this.select();")
            J104105.Attributes.Add("onfocus", "this.select();")
            J104405.Attributes.Add("onfocus", "this.select();")
            J104505.Attributes.Add("onfocus", "this.select();")
            J104006.Attributes.Add("onfocus", "this.select();")
            J104106.Attributes.Add("onfocus", "this.select();")
            J104406.Attributes.Add("onfocus", "this.select();")
            J104506.Attributes.Add("onfocus", "this.select();")
            J104007.Attributes.Add("onfocus", "this.select();")
            J104107.Attributes.Add("onfocus", "this.select();")
            J104407.Attributes.Add("onfocus", "this.select();")
            J104507.Attributes.Add("onfocus", "this.select();")
            J104008.Attributes.Add("onfocus", "this.select();")
            J104108.Attributes.Add("onfocus", "this.select();")
            J104408.Attributes.Add("onfocus", "this.select();")
            J104508.Attributes.Add("onfocus", "this.select();")
            J104009.Attributes.Add("onfocus", "this.select();")
            J104109.Attributes.Add("onfocus", "this.select();")
            J104409.Attributes.Add("onfocus", "this.select();")
            J104509.Attributes.Add("onfocus", "this.select();")
            J104010.Attributes.Add("onfocus", "this.select();")
            J104110.Attributes.Add("onfocus", "this.select();")
            J104410.Attributes.Add("onfocus", "this.select();")
            J104510.Attributes.Add("onfocus", "this.select();")
            J104011.Attributes.Add("onfocus", "this.select();")
            J104111.Attributes.Add("onfocus", "this.select();")
            J104411.Attributes.Add("onfocus", "this.select();")
            J104511.Attributes.Add("onfocus", "this.select();")
            J104012.Attributes.Add("onfocus", "this.select();")
            J104112.Attributes.Add("onfocus", "this.select();")
            J104412.Attributes.Add("onfocus", "this.select();")
            J104512.Attributes.Add("onfocus", "this.select();")
            J104013.Attributes.Add("onfocus", "this.select();")
            J104113.Attributes.Add("onfocus", "this.select();")
            J104413.Attributes.Add("onfocus", "this.select();")
            J104513.Attributes.Add("onfocus", "this.select();")
            J104014.Attributes.Add("onfocus", "this.select();")
            J104114.Attributes.Add("onfocus", "this.select();")
            J104414.Attributes.Add("onfocus", "this.select();")
            J104514.Attributes.Add("onfocus", "this.select();")
            J104015.Attributes.Add("onfocus", "this.select();")
            J104115.Attributes.Add("onfocus", "this.select();")
            J104415.Attributes.Add("onfocus", "this.select();")
            J104515.Attributes.Add("onfocus", "this.select();")
            ' The select handler goes on the same fields made read-only above, block by block, so
            ' focusing a locked field still highlights its whole value.
            J1201.Attributes.Add("onfocus", "this.select();")
            J1205.Attributes.Add("onfocus", "this.select();")
            J1211.Attributes.Add("onfocus", "this.select();")
            J1215.Attributes.Add("onfocus", "this.select();")
            J2021.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J204008.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")
            J204009.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")
            J2201.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2211.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J304001.Attributes.Add("onfocus", "this.select();")
            J304101.Attributes.Add("onfocus", "this.select();")
            J304401.Attributes.Add("onfocus", "this.select();")
            J304501.Attributes.Add("onfocus", "this.select();")
            J304002.Attributes.Add("onfocus", "this.select();")
            J304102.Attributes.Add("onfocus", "this.select();")
            J304402.Attributes.Add("onfocus", "this.select();")
            J304502.Attributes.Add("onfocus", "this.select();")
            J304003.Attributes.Add("onfocus", "this.select();")
            J304103.Attributes.Add("onfocus", "this.select();")
            J304403.Attributes.Add("onfocus", "this.select();")
            J304503.Attributes.Add("onfocus", "this.select();")
            J304004.Attributes.Add("onfocus", "this.select();")
            J304104.Attributes.Add("onfocus", "this.select();")
            J304404.Attributes.Add("onfocus", "this.select();")
            J304504.Attributes.Add("onfocus", "this.select();")
            J304005.Attributes.Add("onfocus", "this.select();")
            J304105.Attributes.Add("onfocus", "this.select();")
            J304405.Attributes.Add("onfocus", "this.select();")
            J304505.Attributes.Add("onfocus", "this.select();")
            J304006.Attributes.Add("onfocus", "this.select();")
            J304106.Attributes.Add("onfocus", "this.select();")
            J304406.Attributes.Add("onfocus", "this.select();")
            J304506.Attributes.Add("onfocus", "this.select();")
            J304007.Attributes.Add("onfocus", "this.select();")
            J304107.Attributes.Add("onfocus", "this.select();")
            J304407.Attributes.Add("onfocus", "this.select();")
            J304507.Attributes.Add("onfocus", "this.select();")
            J304008.Attributes.Add("onfocus", "this.select();")
            J304108.Attributes.Add("onfocus", "this.select();")
            J304408.Attributes.Add("onfocus", "this.select();")
            J304508.Attributes.Add("onfocus", "this.select();")
            J304009.Attributes.Add("onfocus", "this.select();")
            J304109.Attributes.Add("onfocus", "this.select();")
            J304409.Attributes.Add("onfocus", "this.select();")
            J304509.Attributes.Add("onfocus", "this.select();")

            J3201.Attributes.Add("onfocus", "this.select();")
            J3205.Attributes.Add("onfocus", "this.select();")
            J3211.Attributes.Add("onfocus", "this.select();")
            J3215.Attributes.Add("onfocus", "this.select();")
            J4021.Attributes.Add("onfocus", "this.select();")
            J4031.Attributes.Add("onfocus", "this.select();")
            J404001.Attributes.Add("onfocus", "this.select();")
            J404101.Attributes.Add("onfocus", "this.select();")
            J404401.Attributes.Add("onfocus", "this.select();")
            J404501.Attributes.Add("onfocus", "this.select();")
            J404002.Attributes.Add("onfocus", "this.select();")
            J404102.Attributes.Add("onfocus", "this.select();")
            J404402.Attributes.Add("onfocus", "this.select();")
            J404502.Attributes.Add("onfocus", "this.select();")
            J404003.Attributes.Add("onfocus", "this.select();")
            J404103.Attributes.Add("onfocus", "this.select();")
            J404403.Attributes.Add("onfocus", "this.select();")
            J404503.Attributes.Add("onfocus", "this.select();")
            J404004.Attributes.Add("onfocus", "this.select();")
            J404104.Attributes.Add("onfocus", "this.select();")
            J404404.Attributes.Add("onfocus", "this.select();")
            J404504.Attributes.Add("onfocus", "this.select();")
            J404005.Attributes.Add("onfocus", "this.select();")
            J404105.Attributes.Add("onfocus", "this.select();")
            J404405.Attributes.Add("onfocus", "this.select();")
            J404505.Attributes.Add("onfocus", "this.select();")
            J404006.Attributes.Add("onfocus", "this.select();")
            J404106.Attributes.Add("onfocus", "this.select();")
            J404406.Attributes.Add("onfocus", "this.select();")
            J404506.Attributes.Add("onfocus", "this.select();")
            J404007.Attributes.Add("onfocus", "this.select();")
            J404107.Attributes.Add("onfocus", "this.select();")
            J404407.Attributes.Add("onfocus", "this.select();")
            J404507.Attributes.Add("onfocus", "this.select();")
            J404008.Attributes.Add("onfocus", "this.select();")
            J404108.Attributes.Add("onfocus", "this.select();")
            J404408.Attributes.Add("onfocus", "this.select();")
            J404508.Attributes.Add("onfocus", "this.select();")
            J404009.Attributes.Add("onfocus", "this.select();")
            J404109.Attributes.Add("onfocus", "this.select();")
            J404409.Attributes.Add("onfocus", "this.select();")
            J404509.Attributes.Add("onfocus", "this.select();")
            J4201.Attributes.Add("onfocus", "this.select();")
            J4205.Attributes.Add("onfocus", "this.select();")
            J4211.Attributes.Add("onfocus", "this.select();")
            J4215.Attributes.Add("onfocus", "this.select();")
            J5211.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")

            ' J1191 to J4191 get the select handler but are not in the read-only list above; only
            ' J5191 is.
            J1191.Attributes.Add("onfocus", "this.select();")
            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J4191.Attributes.Add("onfocus", "this.select();")
            J5191.Attributes.Add("onfocus", "this.select();")

            ' NENDO is filled but not rendered.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            ' Setting Visible to False means ASP.NET does not render NENDO at all, though its Text
            ' is still set on the server.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　　療養給付費負担金対象費用額内訳表（市町村（平成１７年度分再掲））"

            ' The codes are zero-padded to 2 and 3 digits and placed unquoted in the lookup
            ' condition. For example, prefecture 7 gives "TCD = 07" and insurer 5 gives "HCD =
            ' 005".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' TNM and HNM are filled by master lookups using the padded codes. The insurer lookup
            ' matches both HCD and TCD, because the condition joins the two with "and".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")
            ' These labels are fixed text and do not follow gﾈﾝﾄﾞ.
            Label1000.Text = "平成18年 2月以前の"
            Label1001.Text = "平成18年 3月以前の"
            ' The result is ignored. If loading fails, the message is shown and the page still
            ' renders with empty fields.
            Data_Set()
            ' Only page controls and their direct children are scanned. Exit For leaves just the
            ' inner loop, so the outer loop goes on to later containers, and each further Focus
            ' call replaces the earlier one.
            For Each ctl As Object In Me.Page.Controls
                ' Both loop variables are typed Object, so Controls, Visible, ReadOnly and Focus
                ' are resolved at run time by late binding and not checked at compile time.
                For Each ctlchild As Object In ctl.Controls
                    ' The type name must match exactly, so controls derived from TextBox are not
                    ' picked.
                    If ctlchild.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        ' And, not AndAlso, evaluates both sides. That is harmless here because
                        ' every control reaching this test is a TextBox and has both properties.
                        If ctlchild.Visible = True And ctlchild.ReadOnly = False Then
                            ctlchild.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub

    ''' <summary>
    ''' This overload opens and closes its own connection. Errors are shown to the user and give
    ''' False instead of being thrown.
    ''' </summary>
    Private Function Data_Set() As Boolean
        ' dr starts as Nothing so the Finally block can tell whether a reader was ever created
        ' before disposing it.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db1 As New OdbcDbIf
        ' False is the result left in place when the Catch leaves through Exit Function.
        Data_Set = False

        ' The SQL is built before the Try, so an exception while building it is neither shown by
        ' JMsgBox nor followed by Disconnect, and it reaches Page_Load unhandled.
        sql = Sql_Select_Set()
        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)

            dr = db1.ExecuteSql2(sql, -1)

            ' Only the first row is used. When no row exists, the fields stay empty and the
            ' function still returns True.
            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)
            End If
            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
            Exit Function
        Finally
            ' Finally still runs after the Exit Function in the Catch, so the reader is disposed
            ' on success and on failure alike.
            If Not dr Is Nothing Then dr.Dispose()
            ' Disconnect is called on every path, including when Connect itself threw before any
            ' connection existed.
            db1.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' This overload uses the caller's connection and leaves it open. Errors are logged and thrown
    ''' again, not shown.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' dr starts as Nothing so the Catch disposes it only when ExecuteSql2 returned a reader.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Data_Set = False
        ' The method name goes into the error log line.
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' As in the other overload, the SQL is built outside the Try, so errors from building it
        ' are not logged here.
        sql = Sql_Select_Set()
        Try
            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)
            End If
            ' There is no Finally in this overload. The reader is disposed here on success and in
            ' the Catch on failure, and the connection is left open for the caller.
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The client address, browser name and version, user id, page name and method name all
            ' go into the log line together with the exception's source and message.
            Dim address As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, address, browser, guserid, "J06005画", msg, ex.Source, ex.Message))
            ' Throw ex rethrows the same exception object, with its stack trace restarting at this
            ' line.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' This overload owns its connection and transaction. Failures roll back, show a message and
    ''' return False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sql As String = ""
        Dim db1 As New OdbcDbIf
        ' wr records whether Connect succeeded, so the Catch knows whether rollback and disconnect
        ' are possible.
        Dim wr As Boolean = False
        Data_Update = False

        ' The time is captured once so the date part and the millisecond part of the stamp come
        ' from the same instant.
        Dim nowtime As DateTime = DateTime.Now

        ' The stamp is the 19-character date and time plus the millisecond padded to 3 digits,
        ' and Substring(0, 20) keeps only the first digit of that millisecond. For example, 457 ms
        ' keeps "4" and 7 ms keeps "0". The string is always at least 20 characters, so the cut
        ' cannot throw.
        gupdchk(0) = nowtime.ToString("yyyy/MM/dd HH:mm:ss") & nowtime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)
            wr = True '接続済みのフラグ

            db1.BeginTransaction()

            ' At this point gupdchk(0) already holds the new stamp, while gupdchk(1) and
            ' gupdchk(2) still hold whatever they had from the session or an earlier save.
            sql = Sql_Update_Set_01()
            ' A result of 0 is treated as another user having processed the record first. Throwing
            ' here sends control to the Catch, which rolls back the first statement as well, so
            ' both updates apply together or not at all.
            If db1.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_02()
            ' The second statement gets the same zero-row test. A 0 here also undoes the first
            ' statement through the rollback in the Catch.
            If db1.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit comes before the session keys are saved, so they only ever hold a stamp
            ' that was stored.
            db1.CommitTransaction()
            db1.Disconnect()
            '更新時間キー保存
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            ' wr is True only after Connect succeeds. If the connection fails, there is no
            ' transaction to roll back and nothing to disconnect.
            If wr = True Then
                db1.RollbackTransaction()
                db1.Disconnect()
            End If
            ' On any failure, including the zero-row case, the user sees the exception message and
            ' the function returns False. gupdchk(0) keeps the new stamp set before the Try, while
            ' slots 1 and 2 and the session entry keep their earlier values.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same two updates as the other overload on the caller's connection, with no connect,
    ''' transaction or disconnect calls of its own. The caller must begin the transaction and then
    ''' commit or roll back. Because the session stamps are saved here before the caller commits, a
    ''' rollback by the caller leaves them holding a stamp that was not stored.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sql As String = ""
        Data_Update = False
        ' The method name is only used in the error log line.
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim nowtime As DateTime = DateTime.Now

        ' The stamp has the same 20-character form as in the other overload: date and time plus
        ' the first digit of the millisecond.
        gupdchk(0) = nowtime.ToString("yyyy/MM/dd HH:mm:ss") & nowtime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            sql = Sql_Update_Set_01()
            ' A result of 0 is treated, as in the other overload, as another user having processed
            ' the record first. The thrown exception reaches the Catch below and is logged before
            ' being passed on.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_02()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '更新時間キー保存
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            Dim address As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, address, browser, guserid, "J06005画", msg, ex.Source, ex.Message))
            ' The error is logged, then thrown again so the caller that owns the transaction can
            ' roll it back.
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Fills a fresh ClsCheck with the page's keys, clears both error tables, runs the J06005 check
    ''' and builds the error list. It then sets the ERR mark, stores gikbn1 = 2 in the session and
    ''' opens the error print page, returning True only when all of these steps finish without an
    ''' exception.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        Dim chkdb As New ClsCheck
        ' Open and the key copies run before the Try, so an exception from them reaches the caller
        ' directly and the Finally with Close does not run.
        chkdb.Open()
        chkdb.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chkdb.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chkdb.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chkdb.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chkdb.gdiv = gdiv
        Try
            ' The mark is cleared first so an earlier "ERR" does not remain when this check finds
            ' nothing or fails.
            J5191MK.Text = ""
            'エラーテーブル削除
            chkdb.HJERR削()
            ' Both HJERR and HJERRW are emptied before the check, so the list built afterwards
            ' holds only rows from this run.
            chkdb.HJERRW削()
            chkdb.J06005CHK(0)  '検査関数を呼ぶ
            chkdb.HJERR作(1)   'ｴﾗｰﾘｽﾄ作成 1:J06
            ' "ERR" is shown only when HJERR holds an EJ06541 row whose 正誤 is '×'.
            If chkdb.Exist(1, "EJ06541", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5191MK.Text = "ERR"
            End If

            ' pm is written back to the session before the print window opens, so the print page
            ' reads gikbn1 = 2. The value stays in the session after leaving this screen.
            pm.gikbn1 = 2 '対象区分をセット
            Session("Param") = pm
            ' The error report opens whether or not any error was found.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True means the check and the print request finished, not that the data passed the
            ' check; J5191MK shows the check's outcome.
            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on both the success and the failure path once Open has succeeded, so the
            ' check object's resources are released even when a check step throws.
            chkdb.Close()
        End Try

    End Function

End Class
