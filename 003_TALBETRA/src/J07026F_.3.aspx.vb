Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.Web
Imports System.Web.UI
Partial Public Class J07026F画
    Inherits System.Web.UI.Page

    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response here, so nothing below runs and
            ' pm is never read while the session entry is missing.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        'ログインパラメータ退避 
        guserid = pm.guserid
        ' These copies are taken on every request, postbacks included, so they always follow the
        ' current session values.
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

        ' The key is fixed-width text built from five parts. It starts with four digits of year
        ' from gﾈﾝﾄﾞ and six digits of year and month from gﾈﾝｹﾞﾂ. Then come the prefecture number
        ' padded to two digits, the insurer number to three and gdiv to two, 17 characters in all.
        ' For example, prefecture 5, insurer 12 and gdiv 3 end the key with "05", "012" and "03".
        ' A number wider than its pad, such as insurer 1000, lengthens the key and shifts every
        ' later part. The "d" formats accept only integral types.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' When no UpdChk is in the session, gupdchk keeps whatever it already held. A session
        ' value of any other type makes the CType throw.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Everything below runs only on the first request. The ReadOnly, Visible and onfocus
        ' settings made here reach later postbacks only through view state; turning view state off
        ' for these controls would lose them on the next postback. Data_Set is not run again on
        ' postback, so values the user has entered are not reloaded over.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' Only gLock = 1 turns the page view-only. Nothing can be registered then, so the
            ' unsaved-data confirmation set just above is cleared. Moving that confirmation below
            ' this block would bring it back on a locked page.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '**********入力項目抑制設定**********  
            'コントロールに入力規制を掛ける 
            DIV01.ReadOnly = True   '件数 
            ' A control with Visible = False is not rendered at all, so the DIV fields send no
            ' HTML to the browser. Their ReadOnly setting only takes effect if one of them is made
            ' visible again later.
            DIV01.Visible = False   '件数 
            DIV02.ReadOnly = True   '負担金区分 
            DIV02.Visible = False   '件数 
            DIV03.ReadOnly = True   '保険対象点数 
            DIV03.Visible = False   '件数 
            DIV04.ReadOnly = True   '保険点数 
            DIV04.Visible = False   '件数 
            DIV05.ReadOnly = True   '保険金額 
            DIV05.Visible = False   '件数 
            DIV06.ReadOnly = True   '給付割合金額（特別対策費） 
            DIV06.Visible = False   '件数 
            DIV07.ReadOnly = True   '高額療養給付費ア（上記の内）（特別対策費） 
            DIV07.Visible = False   '件数 
            DIV08.ReadOnly = True   '高額療養給付費イ（上記の内）（特別対策費） 
            DIV08.Visible = False   '件数 
            DIV09.ReadOnly = True   '高額介護合算療養費給付費(特別対策費) 
            DIV09.Visible = False   '件数 
            DIV10.ReadOnly = True   '給付割合金額（一部負担金） 
            DIV10.Visible = False   '件数 
            DIV11.ReadOnly = True   '高額療養給付費ア（上記の内）（一部負担金) 
            DIV11.Visible = False   '件数 
            DIV12.ReadOnly = True   '高額療養給付費イ（上記の内）（一部負担金) 
            DIV12.Visible = False   '件数 
            DIV13.ReadOnly = True   '高額介護合算療養費給付費(一部負担金) 
            DIV13.Visible = False   '件数 
            DIV14.ReadOnly = True   '一般被保険者給付費分（家族10/100負担分）  特別対策費   

            DIV14.Visible = False   '件数 
            DIV15.ReadOnly = True   '高額ア（家族10/100負担分）（上記の内）  特別対策費     

            DIV15.Visible = False   '件数 
            DIV16.ReadOnly = True   '高額イ（家族10/100負担分）（上記の内）  特別対策費     

            DIV16.Visible = False   '件数 
            DIV17.ReadOnly = True   '高額合算療養費（家族10/100負担分）  特別対策費   

            DIV17.Visible = False   '件数 
            DIV18.ReadOnly = True   '一部負担金分                     特別対策費     

            DIV18.Visible = False   '件数 
            DIV19.ReadOnly = True   '高額ア（一部負担金分上記の内）  特別対策費     

            DIV19.Visible = False   '件数 
            DIV20.ReadOnly = True   '高額イ（一部負担金分上記の内）  特別対策費     

            DIV20.Visible = False   '件数 
            DIV21.ReadOnly = True   '高額合算療養費（一部負担分）  特別対策費   

            DIV21.Visible = False   '件数 
            DIV22.ReadOnly = True   '難病助成                        特別対策費     

            DIV22.Visible = False   '件数 
            DIV23.ReadOnly = True   '小児慢性                        特別対策費     

            DIV23.Visible = False   '件数 
            DIV24.ReadOnly = True   '特結負担分（特別対策費）  一般被保険者給付費     

            DIV24.Visible = False  '件数 
            DIV25.ReadOnly = True   '特結負担分（特別対策費）  後期高給付費     

            DIV25.Visible = False   '件数 
            DIV26.ReadOnly = True   '特結負担分（特別対策費）  再掲（後期高医対象分）     

            DIV26.Visible = False   '件数 
            DIV27.ReadOnly = True   '準特結負担分（一部負担分）              一般被保険者給付費 

            DIV27.Visible = False   '件数 
            DIV28.ReadOnly = True   '準特結負担分（一部負担分）                後期高給付費 
            DIV28.Visible = False   '件数 
            DIV29.ReadOnly = True   '準特結負担分（一部負担分）  再掲（後期高医対象分）     
            DIV29.Visible = False   '件数 
            DIV30.ReadOnly = True   '高額療養（再掲）  一般被保険者給付費         
            DIV30.Visible = False   '件数 
            DIV31.ReadOnly = True   '高額療養（再掲）  後期高齢者給付費     
            DIV31.Visible = False   '件数 
            DIV32.ReadOnly = True   '高額療養（再掲）  再掲（後期高医対象分）     
            DIV32.Visible = False   '件数 
            DIV33.ReadOnly = True   '額（支給額）  一般被保険者給付費     件数 
            DIV33.Visible = False   '件数 
            DIV34.ReadOnly = True   '額（支給額）  後期高齢者給付費     件数 
            DIV34.Visible = False   '件数 
            DIV35.ReadOnly = True   '額（支給額）  再掲（後期高医対象分）     件数 
            DIV35.Visible = False   '件数 
            DIV36.ReadOnly = True   '直近特結証（外）     
            DIV36.Visible = False   '件数 
            ' J0151 stays visible but cannot be edited.
            J0151.ReadOnly = True   '「68」整理番号     

            ' Each row follows one pattern. The count field (J0001nn) is locked and hidden. The ①,
            ' ⑥, ⑪, ⑫ and ㉒ columns (J0010nn, J0013nn, J0017nn, J0018nn, J0019nn) are locked. The
            ' ②, ③, ⑦, ⑧ and ⑩ columns (J0011nn, J0012nn, J0014nn, J0015nn, J0016nn) are not
            ' locked here and stay open for input.
            J000101.ReadOnly = True  '件数     
            J000101.Visible = False  '件数 
            J001001.ReadOnly = True  '① 保険対象点数     
            J001301.ReadOnly = True  '⑥ 保険点数     
            J001701.ReadOnly = True  '⑪ 保険金額     
            J001801.ReadOnly = True  '⑫ 給付割合金額      
            J001901.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000102.ReadOnly = True  '件数     
            J000102.Visible = False  '件数 
            J001002.ReadOnly = True  '① 保険対象点数     
            J001302.ReadOnly = True  '⑥ 保険点数     
            J001702.ReadOnly = True  '⑪ 保険金額     
            J001802.ReadOnly = True  '⑫ 給付割合金額      
            J001902.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000103.ReadOnly = True  '件数     
            J000103.Visible = False  '件数 
            J001003.ReadOnly = True  '① 保険対象点数     
            J001303.ReadOnly = True  '⑥ 保険点数     
            J001703.ReadOnly = True  '⑪ 保険金額     
            J001803.ReadOnly = True  '⑫ 給付割合金額      
            J001903.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000104.ReadOnly = True  '件数     
            J000104.Visible = False  '件数 
            J001004.ReadOnly = True  '① 保険対象点数     
            J001304.ReadOnly = True  '⑥ 保険点数     
            J001704.ReadOnly = True  '⑪ 保険金額     
            J001804.ReadOnly = True  '⑫ 給付割合金額      
            J001904.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000105.ReadOnly = True  '件数     
            J000105.Visible = False  '件数 
            J001005.ReadOnly = True  '① 保険対象点数     
            J001305.ReadOnly = True  '⑥ 保険点数     
            J001705.ReadOnly = True  '⑪ 保険金額     
            J001805.ReadOnly = True  '⑫ 給付割合金額      
            J001905.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000106.ReadOnly = True  '件数     
            J000106.Visible = False  '件数 
            J001006.ReadOnly = True  '① 保険対象点数     
            J001306.ReadOnly = True  '⑥ 保険点数     
            J001706.ReadOnly = True  '⑪ 保険金額     
            J001806.ReadOnly = True  '⑫ 給付割合金額      
            J001906.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000107.ReadOnly = True  '件数     
            J000107.Visible = False  '件数 
            J001007.ReadOnly = True  '① 保険対象点数     
            J001307.ReadOnly = True  '⑥ 保険点数     
            J001707.ReadOnly = True  '⑪ 保険金額     
            J001807.ReadOnly = True  '⑫ 給付割合金額      
            J001907.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000108.ReadOnly = True  '件数     
            J000108.Visible = False  '件数 
            J001008.ReadOnly = True  '① 保険対象点数     
            J001308.ReadOnly = True  '⑥ 保険点数     
            J001708.ReadOnly = True  '⑪ 保険金額     
            J001808.ReadOnly = True  '⑫ 給付割合金額      
            J001908.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000109.ReadOnly = True  '件数     
            J000109.Visible = False  '件数 
            J001009.ReadOnly = True  '① 保険対象点数     
            J001309.ReadOnly = True  '⑥ 保険点数     
            J001709.ReadOnly = True  '⑪ 保険金額     
            J001809.ReadOnly = True  '⑫ 給付割合金額      
            J001909.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            ' The whole J15 group is locked; the J25, J35 and J45 groups below are handled the
            ' same way.
            J1501.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J1502.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J1503.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J1504.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J1505.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J1506.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J1508.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J1509.ReadOnly = True    '①  一般被保険者給付費 特別対策費      

            ' From here on, the count suffixes run ahead of the column suffixes: J000112 is
            ' grouped with J001011 and J000118 with J001016. A count field therefore cannot be
            ' found from a column field by sharing its number.
            J000110.ReadOnly = True  '件数     
            J000110.Visible = False  '件数 
            J000111.ReadOnly = True  '件数     
            J000111.Visible = False  '件数 
            J001010.ReadOnly = True  '① 保険対象点数     
            J001310.ReadOnly = True  '⑥ 保険点数     
            J001710.ReadOnly = True  '⑪ 保険金額     
            J001810.ReadOnly = True  '⑫ 給付割合金額      
            J001910.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000112.ReadOnly = True  '件数     
            J000112.Visible = False  '件数 
            J001011.ReadOnly = True  '① 保険対象点数     
            J001311.ReadOnly = True  '⑥ 保険点数     
            J001711.ReadOnly = True  '⑪ 保険金額     
            J001811.ReadOnly = True  '⑫ 給付割合金額      
            J001911.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000113.ReadOnly = True  '件数     
            J000113.Visible = False  '件数 
            J001012.ReadOnly = True  '① 保険対象点数     
            J001312.ReadOnly = True  '⑥ 保険点数     
            J001712.ReadOnly = True  '⑪ 保険金額     
            J001812.ReadOnly = True  '⑫ 給付割合金額      
            J001912.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000114.ReadOnly = True  '件数     
            J000114.Visible = False  '件数 
            J001013.ReadOnly = True  '① 保険対象点数     
            J001313.ReadOnly = True  '⑥ 保険点数     
            J001713.ReadOnly = True  '⑪ 保険金額     
            J001813.ReadOnly = True  '⑫ 給付割合金額      
            J001913.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000115.ReadOnly = True  '件数     
            J000115.Visible = False  '件数 
            J001014.ReadOnly = True  '① 保険対象点数     
            J001314.ReadOnly = True  '⑥ 保険点数     
            J001714.ReadOnly = True  '⑪ 保険金額     
            J001814.ReadOnly = True  '⑫ 給付割合金額      
            J001914.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000116.ReadOnly = True  '件数     
            J000116.Visible = False  '件数 
            J000117.ReadOnly = True  '件数     
            J000117.Visible = False  '件数 
            J001015.ReadOnly = True  '① 保険対象点数     
            J001315.ReadOnly = True  '⑥ 保険点数     
            J001715.ReadOnly = True  '⑪ 保険金額     
            J001815.ReadOnly = True  '⑫ 給付割合金額      
            J001915.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J000118.ReadOnly = True  '件数     
            J000118.Visible = False  '件数 
            J001016.ReadOnly = True  '① 保険対象点数     
            J001316.ReadOnly = True  '⑥ 保険点数     
            J001716.ReadOnly = True  '⑪ 保険金額     
            J001816.ReadOnly = True  '⑫ 給付割合金額      
            J001916.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     
            J001017.ReadOnly = True  '① 保険対象点数     
            J001317.ReadOnly = True  '⑥ 保険点数     
            J001717.ReadOnly = True  '⑪ 保険金額     
            J001817.ReadOnly = True  '⑫ 給付割合金額      
            J001917.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     
            J001018.ReadOnly = True  '① 保険対象点数     
            J001318.ReadOnly = True  '⑥ 保険点数     
            J001718.ReadOnly = True  '⑪ 保険金額     
            J001818.ReadOnly = True  '⑫ 給付割合金額      
            J001918.ReadOnly = True  '㉒ 高額療養給付費ア（上記の内）     

            J2501.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J2502.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J2503.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J2504.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J2505.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J2506.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J2508.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J2509.ReadOnly = True    '①  一般被保険者給付費 特別対策費      

            ' From row 19 on, the ⑩ column (J0016nn) is hidden rather than locked. Rows 01 to 18
            ' keep that column visible and editable.
            J001619.Visible = False  '    
            J000119.ReadOnly = True  '件数     
            J000119.Visible = False  '件数 
            J001620.Visible = False  '    
            J000120.ReadOnly = True  '件数     
            J000120.Visible = False  '件数 
            J001621.Visible = False  '    
            J000121.ReadOnly = True  '件数     
            J000121.Visible = False  '件数 
            ' The 合計 rows are locked in their ①, ⑥, ⑪, ⑫ and ㉒ columns like the detail rows. Their
            ' ②, ③, ⑦ and ⑧ columns are not locked here.
            J001019.ReadOnly = True  ' 合計  保険対象点数     
            J001319.ReadOnly = True  ' 合計  保険点数     
            J001719.ReadOnly = True  ' 合計  保険金額     
            J001819.ReadOnly = True  ' 合計  給付割合金額      
            J001919.ReadOnly = True  ' 合計  高額療養給付費ア（上記の内）     
            J001622.Visible = False  '    
            J000122.ReadOnly = True  '件数     
            J000122.Visible = False  '件数 
            J001020.ReadOnly = True  ' 合計  保険対象点数     
            J001320.ReadOnly = True  ' 合計  保険点数     
            J001720.ReadOnly = True  ' 合計  保険金額     
            J001820.ReadOnly = True  ' 合計  給付割合金額      
            J001920.ReadOnly = True  ' 合計  高額療養給付費ア（上記の内）     
            J001623.Visible = False  '    
            J000123.ReadOnly = True  '件数     
            J000123.Visible = False  '件数 
            J001021.ReadOnly = True  ' 合計  保険対象点数     
            J001321.ReadOnly = True  ' 合計  保険点数     
            J001721.ReadOnly = True  ' 合計  保険金額     
            J001821.ReadOnly = True  ' 合計  給付割合金額      
            J001921.ReadOnly = True  ' 合計  高額療養給付費ア（上記の内）     
            J001624.Visible = False  '    
            J000124.ReadOnly = True  '件数     
            J000124.Visible = False  '件数 
            J001022.ReadOnly = True  ' 合計  保険対象点数     
            J001322.ReadOnly = True  ' 合計  保険点数     
            J001722.ReadOnly = True  ' 合計  保険金額     
            J001822.ReadOnly = True  ' 合計  給付割合金額      
            J001922.ReadOnly = True  ' 合計  高額療養給付費ア（上記の内）     
            J001625.Visible = False  '    
            J000125.ReadOnly = True  '件数     
            J000125.Visible = False  '件数 
            J001023.ReadOnly = True  ' 合計  保険対象点数     
            J001323.ReadOnly = True  ' 合計  保険点数     
            J001723.ReadOnly = True  ' 合計  保険金額     
            J001823.ReadOnly = True  ' 合計  給付割合金額      
            J001923.ReadOnly = True  ' 合計  高額療養給付費ア（上記の内）     
            J000128.ReadOnly = True  '件数     
            J000128.Visible = False  '件数 
            J001628.Visible = False  '    
            J001626.Visible = False  '    
            J000126.ReadOnly = True  '件数     
            J000126.Visible = False  '件数 
            ' The 再掲 rows follow the same locking rule as the 合計 rows.
            J001024.ReadOnly = True  ' 再掲(78対象分)  保険対象点数     
            J001324.ReadOnly = True  ' 再掲(78対象分)  保険点数     
            J001724.ReadOnly = True  ' 再掲(78対象分)  保険金額     
            J001824.ReadOnly = True  ' 再掲(78対象分)  給付割合金額      
            J001924.ReadOnly = True  ' 再掲(78対象分)  高額療養給付費ア（上記の内）     
            J000129.ReadOnly = True  '件数     
            J000129.Visible = False  '件数 
            J001629.Visible = False  '    
            J001627.Visible = False  '    
            J000127.ReadOnly = True  '件数     
            J000127.Visible = False  '件数 
            J001025.ReadOnly = True  ' 再掲(78対象分)  保険対象点数     
            J001325.ReadOnly = True  ' 再掲(78対象分)  保険点数     
            J001725.ReadOnly = True  ' 再掲(78対象分)  保険金額     
            J001825.ReadOnly = True  ' 再掲(78対象分)  給付割合金額      
            J001925.ReadOnly = True  ' 再掲(78対象分)  高額療養給付費ア（上記の内）     
            J000130.ReadOnly = True  '件数     
            J000130.Visible = False  '件数 
            J001630.Visible = False  '    
            J001026.ReadOnly = True  ' 再掲(78対象分)  保険対象点数     
            J001326.ReadOnly = True  ' 再掲(78対象分)  保険点数     
            J001726.ReadOnly = True  ' 再掲(78対象分)  保険金額     
            J001826.ReadOnly = True  ' 再掲(78対象分)  給付割合金額      
            J001926.ReadOnly = True  ' 再掲(78対象分)  高額療養給付費ア（上記の内）     
            J000131.ReadOnly = True  '件数     
            J000131.Visible = False  '件数 
            J001631.Visible = False  '    
            J001027.ReadOnly = True  ' 再掲  保険対象点数     
            J001327.ReadOnly = True  ' 再掲  保険点数     
            J001727.ReadOnly = True  ' 再掲  保険金額     
            J001827.ReadOnly = True  ' 再掲  給付割合金額      
            J001927.ReadOnly = True  ' 再掲  高額療養給付費ア（上記の内）     
            J000132.ReadOnly = True  '件数     
            J000132.Visible = False  '件数 
            J001632.Visible = False  '    

            J3501.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J3502.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J3503.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J3504.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J3505.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J3508.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J3509.ReadOnly = True    '①  一般被保険者給付費 特別対策費      
            J000133.ReadOnly = True  '件数     
            J000133.Visible = False  '件数 
            J001633.Visible = False  '    
            J000134.ReadOnly = True  '件数     
            J000134.Visible = False  '件数 
            J001634.Visible = False  '    
            J000135.ReadOnly = True  '件数     
            J000135.Visible = False  '件数 
            J001635.Visible = False  '    
            J000136.ReadOnly = True  '件数     
            J000136.Visible = False  '件数 
            J001636.Visible = False  '    
            J001028.ReadOnly = True  ' 合計  保険対象点数     
            J001328.ReadOnly = True  ' 合計  保険点数     
            J001728.ReadOnly = True  ' 合計  保険金額     
            J001828.ReadOnly = True  ' 合計  給付割合金額      
            J001928.ReadOnly = True  ' 合計  高額療養給付費ア（上記の内）     
            J001029.ReadOnly = True  ' 合計  保険対象点数     
            J001329.ReadOnly = True  ' 合計  保険点数     
            J001729.ReadOnly = True  ' 合計  保険金額     
            J001829.ReadOnly = True  ' 合計  給付割合金額      
            J001929.ReadOnly = True  ' 合計  高額療養給付費ア（上記の内）     
            J001030.ReadOnly = True  ' 再掲(78対象分)  保険対象点数     
            J001330.ReadOnly = True  ' 再掲(78対象分)  保険点数     
            J001730.ReadOnly = True  ' 再掲(78対象分)  保険金額     
            J001830.ReadOnly = True  ' 再掲(78対象分)  給付割合金額      
            J001930.ReadOnly = True  ' 再掲(78対象分)  高額療養給付費ア（上記の内）     
            J001031.ReadOnly = True  ' 再掲(78対象分)  保険対象点数     
            J001331.ReadOnly = True  ' 再掲(78対象分)  保険点数     
            J001731.ReadOnly = True  ' 再掲(78対象分)  保険金額     
            J001831.ReadOnly = True  ' 再掲(78対象分)  給付割合金額      
            J001931.ReadOnly = True  ' 再掲(78対象分)  高額療養給付費ア（上記の内）     
            J001032.ReadOnly = True  ' 再掲  保険対象点数     
            J001332.ReadOnly = True  ' 再掲  保険点数     
            J001732.ReadOnly = True  ' 再掲  保険金額     
            J001832.ReadOnly = True  ' 再掲  給付割合金額      
            J001932.ReadOnly = True  ' 再掲  高額療養給付費ア（上記の内）     
            ' The 直近 rows follow the same locking rule as well.
            J001033.ReadOnly = True  ' 直近証  保険対象点数     
            J001333.ReadOnly = True  ' 直近証  保険点数     
            J001733.ReadOnly = True  ' 直近証  保険金額     
            J001833.ReadOnly = True  ' 直近証  給付割合金額      
            J001933.ReadOnly = True  ' 直近証  高額療養給付費ア（上記の内）     
            J001034.ReadOnly = True  ' 直近証  保険対象点数     
            J001334.ReadOnly = True  ' 直近証  保険点数     
            J001734.ReadOnly = True  ' 直近証  保険金額     
            J001834.ReadOnly = True  ' 直近証  給付割合金額      
            J001934.ReadOnly = True  ' 直近証  高額療養給付費ア（上記の内）     
            J001035.ReadOnly = True  ' 直近特結証(外)  保険対象点数     
            J001335.ReadOnly = True  ' 直近特結証(外)  保険点数     
            J001735.ReadOnly = True  ' 直近特結証(外)  保険金額     
            J001835.ReadOnly = True  ' 直近特結証(外)  給付割合金額      
            J001935.ReadOnly = True  ' 直近特結証(外)  高額療養給付費ア（上記の内）     
            J001036.ReadOnly = True  ' 直近  保険対象点数     
            J001336.ReadOnly = True  ' 直近  保険点数     
            J001736.ReadOnly = True  ' 直近  保険金額     
            J001836.ReadOnly = True  ' 直近  給付割合金額      
            J001936.ReadOnly = True  ' 直近  高額療養給付費ア（上記の内）     

            J4501.ReadOnly = True    '②  一般被保険者給付費 前期高齢者分     
            J4502.ReadOnly = True    '②  一般被保険者給付費 前期高齢者分     
            J4503.ReadOnly = True    '②  一般被保険者給付費 前期高齢者分     
            J4504.ReadOnly = True    '②  一般被保険者給付費 前期高齢者分     
            J4505.ReadOnly = True    '②  一般被保険者給付費 前期高齢者分     
            J4508.ReadOnly = True    '②  一般被保険者給付費 前期高齢者分     
            J4509.ReadOnly = True    '②  一般被保険者給付費 前期高齢者分     

            Text037.Visible = False '      
            '**********入力項目抑制設定**********  

            '**********フォーカス設定***********  
            DIV01.Attributes.Add("onfocus", "this.select();")    '件数 
            DIV02.Attributes.Add("onfocus", "this.select();")    '負担金区分 
            DIV03.Attributes.Add("onfocus", "this.select();")    '保険対象点数 
            DIV04.Attributes.Add("onfocus", "this.select();")    '保険点数 
            DIV05.Attributes.Add("onfocus", "this.select();")    '保険金額 
            DIV06.Attributes.Add("onfocus", "this.select();")    '給付割合金額（特別対策費） 
            DIV07.Attributes.Add("onfocus", "this.select();")    '高額療養給付費ア（上記の内）（特別対策費） 
            DIV08.Attributes.Add("onfocus", "this.select();")    '高額療養給付費イ（上記の内）（特別対策費） 
            DIV09.Attributes.Add("onfocus", "this.select();")    '高額介護合算療養費給付費(特別対策費) 
            DIV10.Attributes.Add("onfocus", "this.select();")    '給付割合金額（一部負担金） 
            DIV11.Attributes.Add("onfocus", "this.select();")    '高額療養給付費ア（上記の内）（一部負担金) 
            DIV12.Attributes.Add("onfocus", "this.select();")    '高額療養給付費イ（上記の内）（一部負担金) 
            DIV13.Attributes.Add("onfocus", "this.select();")    '高額介護合算療養費給付費(一部負担金) 
            DIV14.Attributes.Add("onfocus", "this.select();")    '高額合算療養費（家族10/100負担分）  特別対策費     件数 
            DIV15.Attributes.Add("onfocus", "this.select();")    '高額ア（家族10/100負担分）（上記の内）  特別対策費     件数 
            DIV16.Attributes.Add("onfocus", "this.select();")    '高額イ（家族10/100負担分）（上記の内）  特別対策費     件数 
            DIV17.Attributes.Add("onfocus", "this.select();")    '高額合算療養費（家族10/100負担分）  特別対策費     件数 
            DIV18.Attributes.Add("onfocus", "this.select();")    '一部負担金分                     特別対策費     件数 
            DIV19.Attributes.Add("onfocus", "this.select();")    '高額ア（一部負担金分上記の内）  特別対策費     件数 
            DIV20.Attributes.Add("onfocus", "this.select();")    '高額イ（一部負担金分上記の内）  特別対策費     件数 
            DIV21.Attributes.Add("onfocus", "this.select();")    '高額合算療養費（一部負担分）  特別対策費     件数 
            DIV22.Attributes.Add("onfocus", "this.select();")    '難病助成                        特別対策費     件数 
            DIV23.Attributes.Add("onfocus", "this.select();")    '小児慢性                        特別対策費     件数 
            DIV24.Attributes.Add("onfocus", "this.select();")    '特結負担分（特別対策費）  一般被保険者給付費     件数 
            DIV25.Attributes.Add("onfocus", "this.select();")    '特結負担分（特別対策費）  後期高給付費     件数 
            DIV26.Attributes.Add("onfocus", "this.select();")    '特結負担分（特別対策費）  再掲（後期高医対象分）     件数 
            DIV27.Attributes.Add("onfocus", "this.select();")    '準特結負担分（一部負担分）  一般被保険者給付費     件数 
            DIV28.Attributes.Add("onfocus", "this.select();")    '準特結負担分（一部負担分）  後期高給付費     件数 
            DIV29.Attributes.Add("onfocus", "this.select();")    '準特結負担分（一部負担分）  再掲（後期高医対象分）     件数 
            DIV30.Attributes.Add("onfocus", "this.select();")    '高額療養（再掲）  一般被保険者給付費     件数 
            DIV31.Attributes.Add("onfocus", "this.select();")    '高額療養（再掲）  後期高齢者給付費     件数 
            DIV32.Attributes.Add("onfocus", "this.select();")    '高額療養（再掲）  再掲（後期高医対象分）     件数 
            DIV33.Attributes.Add("onfocus", "this.select();")    '額（支給額）  一般被保険者給付費     件数 
            DIV34.Attributes.Add("onfocus", "this.select();")    '額（支給額）  後期高齢者給付費     件数 
            DIV35.Attributes.Add("onfocus", "this.select();")    '額（支給額）  再掲（後期高医対象分）     件数 
            DIV36.Attributes.Add("onfocus", "this.select();")    '直近特結証（外）     件数 
            J0151.Attributes.Add("onfocus", "this.select();")    '「68」整理番号     

            J000101.Attributes.Add("onfocus", "this.select();") '件数     
            J001001.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001101.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001201.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001301.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001401.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001501.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001601.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001701.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001801.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001901.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000102.Attributes.Add("onfocus", "this.select();") '件数     
            J001002.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001102.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001202.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001302.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001402.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001502.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001602.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001702.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001802.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001902.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000103.Attributes.Add("onfocus", "this.select();") '件数     
            J001003.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001103.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001203.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001303.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001403.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001503.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001603.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001703.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001803.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001903.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000104.Attributes.Add("onfocus", "this.select();") '件数     
            J001004.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001104.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001204.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001304.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001404.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001504.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001604.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001704.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001804.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001904.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000105.Attributes.Add("onfocus", "this.select();") '件数     
            J001005.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001105.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001205.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001305.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001405.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001505.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001605.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001705.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001805.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001905.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000106.Attributes.Add("onfocus", "this.select();") '件数     
            J001006.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001106.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001206.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001306.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001406.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001506.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001606.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001706.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001806.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001906.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000107.Attributes.Add("onfocus", "this.select();") '件数     
            J001007.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001107.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001207.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001307.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001407.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001507.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001607.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001707.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001807.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001907.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000108.Attributes.Add("onfocus", "this.select();") '件数     
            J001008.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001108.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001208.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001308.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001408.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001508.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001608.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001708.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001808.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001908.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000109.Attributes.Add("onfocus", "this.select();") '件数     
            J001009.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001109.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001209.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001309.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001409.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001509.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001609.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001709.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001809.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001909.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J1501.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J1502.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J1503.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J1504.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J1505.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J1506.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J1508.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J1509.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J000110.Attributes.Add("onfocus", "this.select();") '件数     
            J000111.Attributes.Add("onfocus", "this.select();") '件数     
            J001010.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001110.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001210.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001310.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001410.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001510.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001610.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001710.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001810.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001910.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000112.Attributes.Add("onfocus", "this.select();") '件数     
            J001011.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001111.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001211.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001311.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001411.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001511.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001611.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001711.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001811.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001911.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000113.Attributes.Add("onfocus", "this.select();") '件数     
            J001012.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001112.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001212.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001312.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001412.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001512.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001612.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001712.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001812.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001912.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000114.Attributes.Add("onfocus", "this.select();") '件数     
            J001013.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001113.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001213.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001313.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001413.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001513.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001613.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001713.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001813.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001913.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000115.Attributes.Add("onfocus", "this.select();") '件数     
            J001014.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001114.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001214.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001314.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001414.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001514.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001614.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001714.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001814.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001914.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000116.Attributes.Add("onfocus", "this.select();") '件数     
            J000117.Attributes.Add("onfocus", "this.select();") '件数     
            J001015.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001115.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001215.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001315.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001415.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001515.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001615.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001715.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001815.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001915.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000118.Attributes.Add("onfocus", "this.select();") '件数     
            J001016.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001116.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001216.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001316.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001416.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001516.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001616.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001716.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001816.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001916.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J001017.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001117.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001217.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001317.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001417.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001517.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001617.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001717.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001817.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001917.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J001018.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001118.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001218.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001318.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001418.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001518.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001618.Attributes.Add("onfocus", "this.select();") '⑩ 退職該当者該当者金額     
            J001718.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001818.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額      
            J001918.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J2501.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J2502.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J2503.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J2504.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J2505.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J2506.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J2508.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J2509.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J001619.Attributes.Add("onfocus", "this.select();") '    
            J000119.Attributes.Add("onfocus", "this.select();") '件数     
            J001620.Attributes.Add("onfocus", "this.select();") '    
            J000120.Attributes.Add("onfocus", "this.select();") '件数     
            J001621.Attributes.Add("onfocus", "this.select();") '    
            J000121.Attributes.Add("onfocus", "this.select();") '件数     
            J001019.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001119.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001219.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001319.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001419.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001519.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001719.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001819.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額     
            J001919.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J001622.Attributes.Add("onfocus", "this.select();") '    
            J000122.Attributes.Add("onfocus", "this.select();") '件数     
            J001020.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001120.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001220.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001320.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001420.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001520.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001720.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001820.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額     
            J001920.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J001623.Attributes.Add("onfocus", "this.select();") '    
            J000123.Attributes.Add("onfocus", "this.select();") '件数     
            J001021.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001121.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001221.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001321.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001421.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001521.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001721.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001821.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額     
            J001921.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J001624.Attributes.Add("onfocus", "this.select();") '    
            J000124.Attributes.Add("onfocus", "this.select();") '件数     
            J001022.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001122.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001222.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001322.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001422.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001522.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001722.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001822.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額     
            J001922.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J001625.Attributes.Add("onfocus", "this.select();") '    
            J000125.Attributes.Add("onfocus", "this.select();") '件数     
            J001023.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001123.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001223.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001323.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001423.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001523.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001723.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001823.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額     
            J001923.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J000128.Attributes.Add("onfocus", "this.select();") '件数     
            J001628.Attributes.Add("onfocus", "this.select();") '    
            J001626.Attributes.Add("onfocus", "this.select();") '    
            J000126.Attributes.Add("onfocus", "this.select();") '件数     
            J001024.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)① 保険対象点数     
            J001124.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)② 退職該当者数     
            J001224.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)③ 退職該当者点数     
            J001324.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑥ 保険点数     
            J001424.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑦ 退職該当者該当者数     
            J001524.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑧ 退職該当者点数     
            J001724.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑪ 保険金額     
            J001824.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑫ 給付割合金額     
            J001924.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)㉒ 高額療養給付費ア（上記の内）     
            J000129.Attributes.Add("onfocus", "this.select();") '件数     
            J001629.Attributes.Add("onfocus", "this.select();") '    
            J001627.Attributes.Add("onfocus", "this.select();") '    
            J000127.Attributes.Add("onfocus", "this.select();") '件数     
            J001025.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)① 保険対象点数     
            J001125.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)② 退職該当者数     
            J001225.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)③ 退職該当者点数     
            J001325.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑥ 保険点数     
            J001425.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑦ 退職該当者該当者数     
            J001525.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑧ 退職該当者点数     
            J001725.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑪ 保険金額     
            J001825.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑫ 給付割合金額     
            J001925.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)㉒ 高額療養給付費ア（上記の内）     
            J000130.Attributes.Add("onfocus", "this.select();") '件数     
            J001630.Attributes.Add("onfocus", "this.select();") '    
            J001026.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)① 保険対象点数     
            J001126.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)② 退職該当者数     
            J001226.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)③ 退職該当者点数     
            J001326.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑥ 保険点数     
            J001426.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑦ 退職該当者該当者数     
            J001526.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑧ 退職該当者点数     
            J001726.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑪ 保険金額     
            J001826.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑫ 給付割合金額     
            J001926.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)㉒ 高額療養給付費ア（上記の内）     
            J000131.Attributes.Add("onfocus", "this.select();") '件数     
            J001631.Attributes.Add("onfocus", "this.select();") '    
            J001027.Attributes.Add("onfocus", "this.select();") '再掲① 保険対象点数     
            J001127.Attributes.Add("onfocus", "this.select();") '再掲② 退職該当者数     
            J001227.Attributes.Add("onfocus", "this.select();") '再掲③ 退職該当者点数     
            J001327.Attributes.Add("onfocus", "this.select();") '再掲⑥ 保険点数     
            J001427.Attributes.Add("onfocus", "this.select();") '再掲⑦ 退職該当者該当者数     
            J001527.Attributes.Add("onfocus", "this.select();") '再掲⑧ 退職該当者点数     
            J001727.Attributes.Add("onfocus", "this.select();") '再掲⑪ 保険金額     
            J001827.Attributes.Add("onfocus", "this.select();") '再掲⑫ 給付割合金額     
            J001927.Attributes.Add("onfocus", "this.select();") '再掲㉒ 高額療養給付費ア（上記の内）     
            J000132.Attributes.Add("onfocus", "this.select();") '件数     
            J001632.Attributes.Add("onfocus", "this.select();") '    
            J3501.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J3502.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J3503.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J3504.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J3505.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J3508.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J3509.Attributes.Add("onfocus", "this.select();")   '①  一般被保険者給付費 特別対策費      
            J000133.Attributes.Add("onfocus", "this.select();") '件数     
            J001633.Attributes.Add("onfocus", "this.select();") '    
            J000134.Attributes.Add("onfocus", "this.select();") '件数     
            J001634.Attributes.Add("onfocus", "this.select();") '    
            J000135.Attributes.Add("onfocus", "this.select();") '件数     
            J001635.Attributes.Add("onfocus", "this.select();") '    
            J000136.Attributes.Add("onfocus", "this.select();") '件数     
            J001636.Attributes.Add("onfocus", "this.select();") '    
            J001028.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001128.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001228.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001328.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001428.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001528.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001728.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001828.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額     
            J001928.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J001029.Attributes.Add("onfocus", "this.select();") '① 保険対象点数     
            J001129.Attributes.Add("onfocus", "this.select();") '② 退職該当者数     
            J001229.Attributes.Add("onfocus", "this.select();") '③ 退職該当者点数     
            J001329.Attributes.Add("onfocus", "this.select();") '⑥ 保険点数     
            J001429.Attributes.Add("onfocus", "this.select();") '⑦ 退職該当者該当者数     
            J001529.Attributes.Add("onfocus", "this.select();") '⑧ 退職該当者点数     
            J001729.Attributes.Add("onfocus", "this.select();") '⑪ 保険金額     
            J001829.Attributes.Add("onfocus", "this.select();") '⑫ 給付割合金額     
            J001929.Attributes.Add("onfocus", "this.select();") '㉒ 高額療養給付費ア（上記の内）     
            J001030.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)① 保険対象点数     
            J001130.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)② 退職該当者数     
            J001230.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)③ 退職該当者点数     
            J001330.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑥ 保険点数     
            J001430.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑦ 退職該当者該当者数     
            J001530.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑧ 退職該当者点数     
            J001730.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑪ 保険金額     
            J001830.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑫ 給付割合金額     
            J001930.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)㉒ 高額療養給付費ア（上記の内）     
            J001031.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)① 保険対象点数     
            J001131.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)② 退職該当者数     
            J001231.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)③ 退職該当者点数     
            J001331.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑥ 保険点数     
            J001431.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑦ 退職該当者該当者数     
            J001531.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑧ 退職該当者点数     
            J001731.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑪ 保険金額     
            J001831.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)⑫ 給付割合金額     
            J001931.Attributes.Add("onfocus", "this.select();") '再掲(78対象分)㉒ 高額療養給付費ア（上記の内）     
            J001032.Attributes.Add("onfocus", "this.select();") '再掲① 保険対象点数     
            J001132.Attributes.Add("onfocus", "this.select();") '再掲② 退職該当者数     
            J001232.Attributes.Add("onfocus", "this.select();") '再掲③ 退職該当者点数     
            J001332.Attributes.Add("onfocus", "this.select();") '再掲⑥ 保険点数     
            J001432.Attributes.Add("onfocus", "this.select();") '再掲⑦ 退職該当者該当者数     
            J001532.Attributes.Add("onfocus", "this.select();") '再掲⑧ 退職該当者点数     
            J001732.Attributes.Add("onfocus", "this.select();") '再掲⑪ 保険金額     
            J001832.Attributes.Add("onfocus", "this.select();") '再掲⑫ 給付割合金額     
            J001932.Attributes.Add("onfocus", "this.select();") '再掲㉒ 高額療養給付費ア（上記の内）     
            J001033.Attributes.Add("onfocus", "this.select();") '直近証① 保険対象点数     
            J001133.Attributes.Add("onfocus", "this.select();") '直近証② 退職該当者数     
            J001233.Attributes.Add("onfocus", "this.select();") '直近証③ 退職該当者点数     
            J001333.Attributes.Add("onfocus", "this.select();") '直近証⑥ 保険点数     
            J001433.Attributes.Add("onfocus", "this.select();") '直近証⑦ 退職該当者該当者数     
            J001533.Attributes.Add("onfocus", "this.select();") '直近証⑧ 退職該当者点数     
            J001733.Attributes.Add("onfocus", "this.select();") '直近証⑪ 保険金額     
            J001833.Attributes.Add("onfocus", "this.select();") '直近証⑫ 給付割合金額     
            J001933.Attributes.Add("onfocus", "this.select();") '直近証㉒ 高額療養給付費ア（上記の内）     
            J001034.Attributes.Add("onfocus", "this.select();") '直近証① 保険対象点数     
            J001134.Attributes.Add("onfocus", "this.select();") '直近証② 退職該当者数     
            J001234.Attributes.Add("onfocus", "this.select();") '直近証③ 退職該当者点数     
            J001334.Attributes.Add("onfocus", "this.select();") '直近証⑥ 保険点数     
            J001434.Attributes.Add("onfocus", "this.select();") '直近証⑦ 退職該当者該当者数     
            J001534.Attributes.Add("onfocus", "this.select();") '直近証⑧ 退職該当者点数     
            J001734.Attributes.Add("onfocus", "this.select();") '直近証⑪ 保険金額     
            J001834.Attributes.Add("onfocus", "this.select();") '直近証⑫ 給付割合金額     
            J001934.Attributes.Add("onfocus", "this.select();") '直近証㉒ 高額療養給付費ア（上記の内）     
            J001035.Attributes.Add("onfocus", "this.select();") '直近特結証(外)① 保険対象点数     
            J001135.Attributes.Add("onfocus", "this.select();") '直近特結証(外)② 退職該当者数     
            J001235.Attributes.Add("onfocus", "this.select();") '直近特結証(外)③ 退職該当者点数     
            J001335.Attributes.Add("onfocus", "this.select();") '直近特結証(外)⑥ 保険点数     
            J001435.Attributes.Add("onfocus", "this.select();") '直近特結証(外)⑦ 退職該当者該当者数     
            J001535.Attributes.Add("onfocus", "this.select();") '直近特結証(外)⑧ 退職該当者点数     
            J001735.Attributes.Add("onfocus", "this.select();") '直近特結証(外)⑪ 保険金額     
            J001835.Attributes.Add("onfocus", "this.select();") '直近特結証(外)⑫ 給付割合金額     
            J001935.Attributes.Add("onfocus", "this.select();") '直近特結証(外)㉒ 高額療養給付費ア（上記の内）     
            J001036.Attributes.Add("onfocus", "this.select();") '直近① 保険対象点数     
            J001136.Attributes.Add("onfocus", "this.select();") '直近② 退職該当者数     
            J001236.Attributes.Add("onfocus", "this.select();") '直近③ 退職該当者点数     
            J001336.Attributes.Add("onfocus", "this.select();") '直近⑥ 保険点数     
            J001436.Attributes.Add("onfocus", "this.select();") '直近⑦ 退職該当者該当者数     
            J001536.Attributes.Add("onfocus", "this.select();") '直近⑧ 退職該当者点数     
            J001736.Attributes.Add("onfocus", "this.select();") '直近⑪ 保険金額     
            J001836.Attributes.Add("onfocus", "this.select();") '直近⑫ 給付割合金額     
            J001936.Attributes.Add("onfocus", "this.select();") '直近㉒ 高額療養給付費ア（上記の内）     
            J4501.Attributes.Add("onfocus", "this.select();")   '②  一般被保険者給付費 前期高齢者分     
            J4502.Attributes.Add("onfocus", "this.select();")   '②  一般被保険者給付費 前期高齢者分     
            J4503.Attributes.Add("onfocus", "this.select();")   '②  一般被保険者給付費 前期高齢者分     
            J4504.Attributes.Add("onfocus", "this.select();")   '②  一般被保険者給付費 前期高齢者分     
            J4505.Attributes.Add("onfocus", "this.select();")   '②  一般被保険者給付費 前期高齢者分     
            J4508.Attributes.Add("onfocus", "this.select();")   '②  一般被保険者給付費 前期高齢者分     
            J4509.Attributes.Add("onfocus", "this.select();")   '②  一般被保険者給付費 前期高齢者分     
            Text037.Attributes.Add("onfocus", "this.select();") '          
            '**********フォーカス設定**********  

            '**********初期値設定**********  
            'コントロールに初期値を設定 
            '年度見出し設定 
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False

            '見出し設定 
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　療養給付費負担金対象給付費算出表（内訳表）"

            'TCD名称設定 
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The lookup condition carries the padded number without quotes; for example,
            ' prefecture 5 gives "TCD = 05". Changing the "00" format changes the condition text.
            ' TCD.Text has to be set before this line.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            'HCD名称設定 
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' This works like the prefecture lookup but with a three-digit pad; for example,
            ' insurer 12 gives "HCD = 012".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'テーブルのデータをコントロールにセット 
            Call Data_Set()
            '**********初期値設定**********  

            'コントロール＞タグにテキストボックスがある場合、先頭にフォーカス      
            For Each ct As Object In Page.Controls
                ' Only two levels are searched: the page's direct children and their direct
                ' children. A text box nested any deeper, for example inside a panel or table
                ' within the form, is never considered for focus.
                For Each tb As Object In ct.Controls
                    ' The type is matched by its exact full name, so a class derived from TextBox
                    ' does not count. The members below are late bound through Object, which works
                    ' only while Option Strict stays off.
                    If tb.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        ' Visible reads False when any parent control is hidden, so fields inside
                        ' a hidden container are skipped. Both sides of And are always evaluated.
                        If tb.Visible = True And tb.ReadOnly = False Then
                            tb.Focus()
                            ' Exit For leaves only the inner loop, so the outer loop goes on to
                            ' the next top-level control. Each Focus call replaces the previous
                            ' one, so when several containers hold an editable text box, the one
                            ' found last gets the focus.
                            Exit For
                        End If
                    End If
                Next tb
            Next ct
        End If
    End Sub

End Class
