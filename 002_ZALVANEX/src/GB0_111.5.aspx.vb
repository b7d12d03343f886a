' Validates the figures behind this page and builds the query that loads them. Data_Check resets
' the highlighting and passes the page's key values into a ClsCheck. It runs that checker's
' routines and then asks cm.Exist about a fixed list of error codes. For each hit it marks and
' colours the linked text boxes and adds one to a count, then shows the count and opens a print
' window. Sql_Select_Set returns a SELECT over GETUB0 joined to GETUB02, filtered by the same four
' page-level values that Data_Check gives the checker. The two methods never call each other; they
' share only those page-level values.
Imports System.Drawing
Imports System.Web.UI.WebControls

Partial Public Class GB0画111
    Inherits System.Web.UI.Page

#Region "データチェック"

    ' @(e)
    ' 
    ' 機能      : データチェック
    ' 
    ' 返り値    : True  = 異常
    '           : False = 正常
    ' 
    Private Function Data_Check() As Boolean

        ' The Try path returns its result from the error count, and the Catch block sets True, so
        ' this default False is only the starting value.
        Data_Check = False

        ' The same reset the Catch block uses runs here before any colour is set, so each run
        ' starts from the reset state rather than from the colours left by the previous call.
        BkColorReset()

        ' The checker is opened here and closed in the Finally block, so it is closed on success,
        ' on exception and after Return alike.
        Dim chk As New ClsCheck
        chk.Open()

        ' These four values are the ones Sql_Select_Set filters on: gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes to TCD,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to HCD, gﾈﾝﾄﾞ to NENDO and gﾈﾝｹﾞﾂ to TUKI. The checker therefore works on
        ' the same key as the loaded screen, and they must be assigned before the check routines
        ' below are called.
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ' gdiv is handed to the checker as well, though it plays no part in Sql_Select_Set's where
        ' clause.
        chk.gdiv = gdiv

        ' first_obj keeps the first text box flagged in this run, and Err数 counts error codes that
        ' fired, not fields coloured. One code can colour up to four boxes and still add only one.
        Dim first_obj As TextBox = Nothing
        Dim Err数 As Integer = 0

        Try
            Err数 = 0

            ' Every marker label that a check below can set is blanked first, so after the run a
            ' label reads "ERR" or "CHK" only if its code fired this time. The list also blanks a
            ' few labels that no check here sets.
            B23MK.Text = ""
            B72MK.Text = ""
            B73MK.Text = ""
            B75MK.Text = ""
            B77MK.Text = ""
            B78MK.Text = ""
            B79MK.Text = ""

            B108MK.Text = ""
            B109MK.Text = ""
            B111MK.Text = ""
            B112MK.Text = ""

            B123MK.Text = ""
            B133MK.Text = ""
            B140MK.Text = ""
            B152MK.Text = ""
            B154MK.Text = ""
            B175MK.Text = ""
            B186MK.Text = ""

            B220MK.Text = ""
            B231MK.Text = ""
            B312MK.Text = ""
            B313MK.Text = ""
            B320MK.Text = ""
            B322MK.Text = ""
            B479MK.Text = ""
            B480MK.Text = ""
            B488MK.Text = ""
            B489MK.Text = ""

            first_obj = Nothing

            ' These three checker calls run in this fixed order and all come before the first
            ' cm.Exist lookup. Any lookup moved above them would run before the checker has done
            ' its work for this run.
            chk.GERRW削()

            chk.GB0CHK91(0)

            chk.GNERR作(0)

            ' Every block below follows one pattern: cm.Exist is called with 1, an error code,
            ' "GNERR", "ERRCD" and a condition on 正誤. When it returns True, the linked marker
            ' labels get text, Err数 goes up by one, first_obj is claimed if still empty, and the
            ' linked boxes get the highlight colour. This code links two fields, B220 and B231.
            If cm.Exist(1, "EGBC155", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B220MK.Text = "ERR"
                B231MK.Text = "ERR"
                Err数 += 1
                ' Only the first block that fires sets first_obj, so which box it holds depends on
                ' the order of these blocks. If EGBC155 and EGBC146 both fire, it holds B220
                ' because that check comes first.
                If first_obj Is Nothing Then first_obj = B220
                ' Both boxes of the pair get the same colour, and both markers read "ERR", for a
                ' single increment of Err数.
                B220.BackColor = ColorTranslator.FromHtml("0xFF0000")
                B231.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGBC129 links B175 with B186.
            If cm.Exist(1, "EGBC129", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B175MK.Text = "ERR"
                B186MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B175
                B175.BackColor = ColorTranslator.FromHtml("0xFF0000")
                B186.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGBC169 links B312 with B320, not with the adjacent B313. The pairings are by code,
            ' not by field number.
            If cm.Exist(1, "EGBC169", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B312MK.Text = "ERR"
                B320MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B312
                B312.BackColor = ColorTranslator.FromHtml("0xFF0000")
                B320.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGBC170 links B313 with B322. Its first_obj candidate is B313, which it can only
            ' claim if none of the earlier blocks fired.
            If cm.Exist(1, "EGBC170", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B313MK.Text = "ERR"
                B322MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B313
                B313.BackColor = ColorTranslator.FromHtml("0xFF0000")
                B322.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' From here on, most codes link a single field: one label, one box, one increment.
            If cm.Exist(1, "EGBC146", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B123MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B123
                B123.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGBC147 flags B133 alone.
            If cm.Exist(1, "EGBC147", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B133MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B133
                B133.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGBC158, EGBC159 and EGBC160 flag B72, B73 and B75 separately, so all three can fire
            ' in one run and add three to Err数.
            If cm.Exist(1, "EGBC158", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B72MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B72
                B72.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC159", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B73MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B73
                B73.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC160", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B75MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B75
                B75.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGBC161 flags B152 alone.
            If cm.Exist(1, "EGBC161", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B152MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B152
                B152.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' This check matches 正誤 = '△' instead of '×' and writes "CHK" instead of "ERR". It
            ' still adds one to Err数 and still colours B140, so a hit here alone makes Data_Check
            ' return True.
            If cm.Exist(1, "EGBC162", "GNERR", "ERRCD", "正誤 = '△'") = True Then
                B140MK.Text = "CHK"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B140
                B140.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' This code sets four markers and colours their fields.
            If cm.Exist(1, "EGBC035", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' Four markers are set for one code. The increment comes after the colouring, but
                ' it still happens once per hit, so all four fields together count as one error.
                B108MK.Text = "ERR"
                B109MK.Text = "ERR"
                B111MK.Text = "ERR"
                B112MK.Text = "ERR"
                ' B108 is the candidate for first_obj here. B109, B111 and B112 are coloured but
                ' never become first_obj.
                If first_obj Is Nothing Then first_obj = B108
                B108.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B109.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B112.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")

                Err数 += 1
            End If

            ' EGBC219 flags B23 alone.
            If cm.Exist(1, "EGBC219", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B23MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B23
                B23.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGBC220 links B479 with B480 for one increment.
            If cm.Exist(1, "EGBC220", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B479MK.Text = "ERR"
                B480MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B479
                B479.BackColor = ColorTranslator.FromHtml("0xFF0000")
                B480.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGBC221 links B488 with B489. It is the last check, so it can claim first_obj only
            ' when no other code fired.
            If cm.Exist(1, "EGBC221", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B488MK.Text = "ERR"
                B489MK.Text = "ERR"
                Err数 += 1
                If first_obj Is Nothing Then first_obj = B488
                B488.BackColor = ColorTranslator.FromHtml("0xFF0000")
                B489.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If

            エラー表示.Visible = True
            エラー数.Text = Err数

            ' gikbn1 is set on pm, and pm is put into Session("Param") before Window_Open is
            ' called. Whatever the opened GPRINT.aspx request reads from that session key is
            ' already in place when the window is requested.
            pm.gikbn1 = 1
            Session("Param") = pm
            ' The print window is opened on every run that reaches this point, whether or not any
            ' code fired.
            Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")

            '----------------------------
            ' data check - end
            '----------------------------
            エラー表示.Text = "エラー　" + Err数.ToString("#0") + " 件"

            ' The result follows the 返り値 rule above. Zero hits return False (正常); for example, if
            ' EGBC162 and EGBC221 fire, Err数 is 2 and the function returns True (異常). Finally
            ' still closes the checker after this Return.
            Return Err数 > 0

        Catch ex As Exception
            ' Any exception from the checker or from a lookup lands here. The message is shown,
            ' and the function then returns True (異常).
            Data_Check = True
            JMsgBox("Data_Check", ex.Message)
            'アラート後に赤発光をリセットする
            BkColorReset()
        Finally
            ' This runs on every path, including after Return.
            chk.Close()
        End Try

    End Function
#End Region


#Region "SQL作成"

    ' @(e)
    ' 
    ' 機能      : 初期表示用SELECT SQL作成
    ' 
    ' 返り値    : SQL文
    ' 
    ' 機能説明  : 初期表示用のSELECT SQL文を返す
    ' 
    Private Function Sql_Select_Set() As String

        ' The function name serves as the result variable and accumulates the whole statement
        ' through the += steps below.
        Sql_Select_Set = ""

        ' "select " is followed by a first column that starts with a space and no comma, and every
        ' later column starts with a comma. A column added at the end must begin with ",". If this
        ' first column is removed, the next one must lose its leading comma.
        Sql_Select_Set = "select "

        '-- 計画_基本 E-G0B用
        Sql_Select_Set += " tb1.TUKI as tb1_TUKI"              ' テーブル1.施工月
        ' Each column is given an alias prefixed with its table alias. Callers read values by
        ' names such as tb1_NENDO, and a column that exists in both tables keeps two distinct
        ' names.
        Sql_Select_Set += ",tb1.NENDO as tb1_NENDO"            ' テーブル1.年度
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"                ' テーブル1.Ｇコード
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"                ' テーブル1.統括本部
        ' --上期
        Sql_Select_Set += ",tb1.G0B023 as tb1_G0B023"          ' テーブル1.①上期決算事業年度始期
        Sql_Select_Set += ",tb1.G0B030 as tb1_G0B030"          ' テーブル1.②上期決算事業年度終期
        Sql_Select_Set += ",tb1.G0B033 as tb1_G0B033"          ' テーブル1.③下期決算事業年度始期
        Sql_Select_Set += ",tb1.G0B035 as tb1_G0B035"          ' テーブル1.④下期決算事業年度終期
        Sql_Select_Set += ",tb1.G0B036 as tb1_G0B036"          ' テーブル1.直事業費（Ｅ１）見込
        Sql_Select_Set += ",tb1.G0B037 as tb1_G0B037"          ' テーブル1.共通仮設費（Ｅ２）見込
        Sql_Select_Set += ",tb1.G0B038 as tb1_G0B038"          ' テーブル1.現場管理費（Ｅ３）見込
        Sql_Select_Set += ",tb1.G0B039 as tb1_G0B039"          ' テーブル1.工事価格（Ｅ４）見込
        Sql_Select_Set += ",tb1.G0B040 as tb1_G0B040"          ' テーブル1.付加利益（Ｆ１）(=Ｋ－Ｅ)見込
        Sql_Select_Set += ",tb1.G0B041 as tb1_G0B041"          ' テーブル1.直事業費（Ｅ１）実行
        Sql_Select_Set += ",tb1.G0B042 as tb1_G0B042"          ' テーブル1.共通仮設費（Ｅ２）実行
        Sql_Select_Set += ",tb1.G0B043 as tb1_G0B043"          ' テーブル1.現場管理費（Ｅ３）実行
        Sql_Select_Set += ",tb1.G0B044 as tb1_G0B044"          ' テーブル1.工事価格（Ｅ４）実行
        Sql_Select_Set += ",tb1.G0B071 as tb1_G0B071"          ' テーブル1.完成工事高（Ｋ）
        Sql_Select_Set += ",tb1.G0B072 as tb1_G0B072"          ' テーブル1.工事高増減（Ｌ）
        Sql_Select_Set += ",tb1.G0B073 as tb1_G0B073"          ' テーブル1.完成工事原価（Ｍ）
        Sql_Select_Set += ",tb1.G0B074 as tb1_G0B074"          ' テーブル1.材料在庫（Ｎ１）
        Sql_Select_Set += ",tb1.G0B075 as tb1_G0B075"          ' テーブル1.工事原価増減（Ｏ）
        Sql_Select_Set += ",tb1.G0B077 as tb1_G0B077"          ' テーブル1.計画増減（Ｑ）
        Sql_Select_Set += ",tb1.G0B078 as tb1_G0B078"          ' テーブル1.実行増減（Ｒ）
        Sql_Select_Set += ",tb1.G0B079 as tb1_G0B079"          ' テーブル1.完成工事総利益（Ｓ）
        Sql_Select_Set += ",tb1.G0B080 as tb1_G0B080"          ' テーブル1.計画増減（Ｔ）
        Sql_Select_Set += ",tb1.G0B084 as tb1_G0B084"          ' テーブル1.計画増減（Ｚ）
        Sql_Select_Set += ",tb1.G0B085 as tb1_G0B085"          ' テーブル1.実行増減（ＡＡ）
        Sql_Select_Set += ",tb1.G0B090 as tb1_G0B090"          ' テーブル1.工事未収入金
        Sql_Select_Set += ",tb1.G0B091 as tb1_G0B091"          ' テーブル1.未成工事支出金（N3+N5+N6+N8）
        Sql_Select_Set += ",tb1.G0B092 as tb1_G0B092"          ' テーブル1.材料技術貯蔵品（N4）
        Sql_Select_Set += ",tb1.G0B093 as tb1_G0B093"          ' テーブル1.単月不振工事率（見込み）[12ヶ月平均]
        Sql_Select_Set += ",tb1.G0B094 as tb1_G0B094"          ' テーブル1.累計不振工事率（見込み）
        Sql_Select_Set += ",tb1.G0B095 as tb1_G0B095"          ' テーブル1.採点（ＡＡ）
        Sql_Select_Set += ",tb1.G0B096 as tb1_G0B096"          ' テーブル1.単月不振工事率（実績）[12ヶ月平均]
        Sql_Select_Set += ",tb1.G0B097 as tb1_G0B097"          ' テーブル1.累計不振工事率（実績）
        Sql_Select_Set += ",tb1.G0B098 as tb1_G0B098"          ' テーブル1.採点（ＡＢ）
        Sql_Select_Set += ",tb1.G0B099 as tb1_G0B099"          ' テーブル1.単月不振工事率（差）[12ヶ月平均]
        Sql_Select_Set += ",tb1.G0B100 as tb1_G0B100"          ' テーブル1.累計不振工事率（差）
        Sql_Select_Set += ",tb1.G0B101 as tb1_G0B101"          ' テーブル1.採点（ＡＣ）
        Sql_Select_Set += ",tb1.G0B102 as tb1_G0B102"          ' テーブル1.付加利益率（見込）
        Sql_Select_Set += ",tb1.G0B103 as tb1_G0B103"          ' テーブル1.採点（ＡＤ）
        Sql_Select_Set += ",tb1.G0B104 as tb1_G0B104"          ' テーブル1.付加利益率（実績）
        Sql_Select_Set += ",tb1.G0B105 as tb1_G0B105"          ' テーブル1.採点（ＡＥ）
        Sql_Select_Set += ",tb1.G0B106 as tb1_G0B106"          ' テーブル1.付加利益率（差）
        Sql_Select_Set += ",tb1.G0B107 as tb1_G0B107"          ' テーブル1.採点（ＡＦ）
        Sql_Select_Set += ",tb1.G0B108 as tb1_G0B108"          ' テーブル1.損益分岐点比率(見込)
        Sql_Select_Set += ",tb1.G0B109 as tb1_G0B109"          ' テーブル1.採点（ＡＧ）
        Sql_Select_Set += ",tb1.G0B110 as tb1_G0B110"          ' テーブル1.損益分岐点比率実績
        Sql_Select_Set += ",tb1.G0B111 as tb1_G0B111"          ' テーブル1.採点（ＡＨ）
        Sql_Select_Set += ",tb1.G0B112 as tb1_G0B112"          ' テーブル1.採点（Ａ合計）
        Sql_Select_Set += ",tb1.G0B113 as tb1_G0B113"          ' テーブル1.配置予定人（Ｚ）
        Sql_Select_Set += ",tb1.G0B114 as tb1_G0B114"          ' テーブル1.配置人員
        Sql_Select_Set += ",tb1.G0B115 as tb1_G0B115"          ' テーブル1.人数差（ＡＩ）
        Sql_Select_Set += ",tb1.G0B116 as tb1_G0B116"          ' テーブル1.採点（Ｂ）
        Sql_Select_Set += ",tb1.G0B117 as tb1_G0B117"          ' テーブル1.手持（翌月繰越額）[%]
        Sql_Select_Set += ",tb1.G0B118 as tb1_G0B118"          ' テーブル1.手持（翌月繰越額）[千]
        Sql_Select_Set += ",tb1.G0B119 as tb1_G0B119"          ' テーブル1.採点（Ｃ１－１－１）
        Sql_Select_Set += ",tb1.G0B120 as tb1_G0B120"          ' テーブル1.支払遅延２か月以上[件]
        Sql_Select_Set += ",tb1.G0B121 as tb1_G0B121"          ' テーブル1.採点（Ｃ１－２－１）
        Sql_Select_Set += ",tb1.G0B122 as tb1_G0B122"          ' テーブル1.振込予定額
        Sql_Select_Set += ",tb1.G0B123 as tb1_G0B123"          ' テーブル1.総労務費（税込み）
        Sql_Select_Set += ",tb1.G0B124 as tb1_G0B124"          ' テーブル1.年間振込予定額（千）
        ' Some columns, such as this one, carry no description, but they are selected and aliased
        ' the same way as the rest.
        Sql_Select_Set += ",tb1.G0B125 as tb1_G0B125"
        Sql_Select_Set += ",tb1.G0B126 as tb1_G0B126"          ' テーブル1.採点（Ｃ１－２－２）
        Sql_Select_Set += ",tb1.G0B127 as tb1_G0B127"          ' テーブル1.労務支払（千）自社
        Sql_Select_Set += ",tb1.G0B128 as tb1_G0B128"          ' テーブル1.労務支払（千）作業員
        Sql_Select_Set += ",tb1.G0B129 as tb1_G0B129"          ' テーブル1.外注費計（千）
        Sql_Select_Set += ",tb1.G0B130 as tb1_G0B130"          ' テーブル1.付加利益（千）
        Sql_Select_Set += ",tb1.G0B131 as tb1_G0B131"          ' テーブル1.（b5比率）
        Sql_Select_Set += ",tb1.G0B132 as tb1_G0B132"          ' テーブル1.過不足額（千）
        Sql_Select_Set += ",tb1.G0B133 as tb1_G0B133"          ' テーブル1.採点（Ｃ１－２－３）
        Sql_Select_Set += ",tb1.G0B134 as tb1_G0B134"          ' テーブル1.　実行
        Sql_Select_Set += ",tb1.G0B135 as tb1_G0B135"          ' テーブル1.　支払
        Sql_Select_Set += ",tb1.G0B136 as tb1_G0B136"          ' テーブル1.　実行
        Sql_Select_Set += ",tb1.G0B137 as tb1_G0B137"          ' テーブル1.　支払（a2）
        Sql_Select_Set += ",tb1.G0B138 as tb1_G0B138"          ' テーブル1.資金繰足り（千円）
        Sql_Select_Set += ",tb1.G0B139 as tb1_G0B139"
        Sql_Select_Set += ",tb1.G0B140 as tb1_G0B140"          ' テーブル1.0：不振工事，1：優良工事
        Sql_Select_Set += ",tb1.G0B141 as tb1_G0B141"          ' テーブル1.採点（Ｃ２）
        Sql_Select_Set += ",tb1.G0B142 as tb1_G0B142"          ' テーブル1.0：不振工事，1：優良工事
        Sql_Select_Set += ",tb1.G0B143 as tb1_G0B143"          ' テーブル1.採点（Ｃ３）
        Sql_Select_Set += ",tb1.G0B152 as tb1_G0B152"          ' テーブル1.材料購入計画額（Ａ）
        Sql_Select_Set += ",tb1.G0B154 as tb1_G0B154"          ' テーブル1.合格率 (B8+B9)/B7
        Sql_Select_Set += ",tb1.G0B159 as tb1_G0B159"          ' テーブル1.原因(1)
        Sql_Select_Set += ",tb1.G0B160 as tb1_G0B160"          ' テーブル1.原因(2)
        Sql_Select_Set += ",tb1.G0B161 as tb1_G0B161"
        Sql_Select_Set += ",tb1.G0B162 as tb1_G0B162"          ' テーブル1.0;済,1:未
        Sql_Select_Set += ",tb1.G0B163 as tb1_G0B163"          ' テーブル1.採点（D)
        Sql_Select_Set += ",tb1.G0B174 as tb1_G0B174"          ' テーブル1.発注準備率（Ｚ）
        Sql_Select_Set += ",tb1.G0B175 as tb1_G0B175"          ' テーブル1.発注準備率（年度平均）
        Sql_Select_Set += ",tb1.G0B185 as tb1_G0B185"          ' テーブル1.採点（ＡＪ）
        Sql_Select_Set += ",tb1.G0B186 as tb1_G0B186"          ' テーブル1.発注準備率（累計）
        Sql_Select_Set += ",tb1.G0B190 as tb1_G0B190"          ' テーブル1.判定（総合）（Ｅ）
        Sql_Select_Set += ",tb1.G0B201 as tb1_G0B201"          ' テーブル1.（ＰＡＳＳ　ＰＡＲＴ）
        Sql_Select_Set += ",tb1.G0B207 as tb1_G0B207"          ' テーブル1.支出過多
        Sql_Select_Set += ",tb1.G0B208 as tb1_G0B208"          ' テーブル1.資金不足
        Sql_Select_Set += ",tb1.G0B209 as tb1_G0B209"          ' テーブル1.在庫過大
        Sql_Select_Set += ",tb1.G0B210 as tb1_G0B210"          ' テーブル1.工事停滞
        Sql_Select_Set += ",tb1.G0B211 as tb1_G0B211"          ' テーブル1.利益・付加利益
        Sql_Select_Set += ",tb1.GYB4_2 as tb1_GYB4_2"
        Sql_Select_Set += ",tb1.GYB5_2 as tb1_GYB5_2"
        Sql_Select_Set += ",tb1.GYB6_2 as tb1_GYB6_2"
        Sql_Select_Set += ",tb1.GYB7_1 as tb1_GYB7_1"
        Sql_Select_Set += ",tb1.GYB7_2 as tb1_GYB7_2"
        Sql_Select_Set += ",tb1.GYB8_1 as tb1_GYB8_1"
        Sql_Select_Set += ",tb1.GYB8_2 as tb1_GYB8_2"
        Sql_Select_Set += ",tb1.GYB9_1 as tb1_GYB9_1"
        ' The RITU and MSG columns come from GETUB0 like everything before them; the tb2 block
        ' below is the first to draw on GETUB02.
        Sql_Select_Set += ",tb1.RITU01 as tb1_RITU01"          ' テーブル1.構成比（I1）
        Sql_Select_Set += ",tb1.RITU02 as tb1_RITU02"          ' テーブル1.構成比（I2）
        Sql_Select_Set += ",tb1.RITU03 as tb1_RITU03"          ' テーブル1.構成比（I3）
        Sql_Select_Set += ",tb1.MSG101 as tb1_MSG101"          ' GetB01専用
        Sql_Select_Set += ",tb1.MSG102 as tb1_MSG102"          ' GetB01専用
        Sql_Select_Set += ",tb1.MSG103 as tb1_MSG103"          ' GetB01専用

        '-- 実行予算書用
        Sql_Select_Set += ",tb2.G0B220 as tb2_G0B220"          ' テーブル2.手持（翌月繰越額）（Ｐ）
        ' From here the columns come from GETUB02 and their aliases use the tb2_ prefix.
        Sql_Select_Set += ",tb2.G0B226 as tb2_G0B226"          ' テーブル2.見込
        Sql_Select_Set += ",tb2.G0B229 as tb2_G0B229"          ' テーブル2.ボーナス比
        Sql_Select_Set += ",tb2.G0B231 as tb2_G0B231"          ' テーブル2.実績
        Sql_Select_Set += ",tb2.G0B235 as tb2_G0B235"          ' テーブル2.平均賃金（半月分）
        Sql_Select_Set += ",tb2.G0B244 as tb2_G0B244"          ' テーブル2.保留分（Ｑ２）
        Sql_Select_Set += ",tb2.G0B246 as tb2_G0B246"          ' テーブル2.真実益
        Sql_Select_Set += ",tb2.G0B254 as tb2_G0B254"          ' テーブル2.出来高（翌月繰越額）
        Sql_Select_Set += ",tb2.G0B256 as tb2_G0B256"          ' テーブル2.手持額(分)
        Sql_Select_Set += ",tb2.G0B257 as tb2_G0B257"          ' テーブル2.手持額(分)
        Sql_Select_Set += ",tb2.G0B259 as tb2_G0B259"          ' テーブル2.振込次月順延（Ｒ２）
        Sql_Select_Set += ",tb2.G0B260 as tb2_G0B260"          ' テーブル2.出来高（翌月繰越額）
        ' G0B255 appears after G0B260, so the position of a column in this list does not follow
        ' its numeric suffix.
        Sql_Select_Set += ",tb2.G0B255 as tb2_G0B255"          ' テーブル2.所轄官庁
        Sql_Select_Set += ",tb2.G0B278 as tb2_G0B278"          ' テーブル2.5%（Ｖ）
        Sql_Select_Set += ",tb2.G0B279 as tb2_G0B279"          ' テーブル2.4%（Ｗ）
        Sql_Select_Set += ",tb2.G0B280 as tb2_G0B280"          ' テーブル2.3%（Ｘ）
        Sql_Select_Set += ",tb2.G0B281 as tb2_G0B281"          ' テーブル2.2.8%（Ｙ）
        Sql_Select_Set += ",tb2.G0B282 as tb2_G0B282"          ' テーブル2.2%（Ｚ）
        Sql_Select_Set += ",tb2.G0B293 as tb2_G0B293"          ' テーブル2.見込額単価（ＲＲ２）
        Sql_Select_Set += ",tb2.G0B294 as tb2_G0B294"          ' テーブル2.見込額（百台）
        Sql_Select_Set += ",tb2.G0B295 as tb2_G0B295"          ' テーブル2.見込額（ＳＣ）
        Sql_Select_Set += ",tb2.G0B296 as tb2_G0B296"          ' テーブル2.見込額（モデル）
        Sql_Select_Set += ",tb2.G0B297 as tb2_G0B297"          ' テーブル2.見込額単価（Ａ’）
        Sql_Select_Set += ",tb2.G0B298 as tb2_G0B298"          ' テーブル2.見込額単価（Ｂ’）
        Sql_Select_Set += ",tb2.G0B299 as tb2_G0B299"          ' テーブル2.労務費（ＳＳ）
        Sql_Select_Set += ",tb2.G0B300 as tb2_G0B300"          ' テーブル2.見込額（百台）
        Sql_Select_Set += ",tb2.G0B301 as tb2_G0B301"          ' テーブル2.械器具賃貸料（Ａ）
        Sql_Select_Set += ",tb2.G0B302 as tb2_G0B302"          ' テーブル2.工事契約額
        Sql_Select_Set += ",tb2.G0B303 as tb2_G0B303"          ' テーブル2.選別3
        Sql_Select_Set += ",tb2.G0B304 as tb2_G0B304"          ' テーブル2.選別4
        Sql_Select_Set += ",tb2.G0B309 as tb2_G0B309"          ' テーブル2.（Ｒ４）
        Sql_Select_Set += ",tb2.G0B312 as tb2_G0B312"          ' テーブル2.月数（実行予算）
        Sql_Select_Set += ",tb2.G0B313 as tb2_G0B313"          ' テーブル2.掛率（６月～９月）
        Sql_Select_Set += ",tb2.G0B314 as tb2_G0B314"          ' テーブル2.（指数）
        Sql_Select_Set += ",tb2.G0B315 as tb2_G0B315"          ' テーブル2.基数
        Sql_Select_Set += ",tb2.G0B316 as tb2_G0B316"          ' テーブル2.単価（Ｑ１）
        Sql_Select_Set += ",tb2.G0B317 as tb2_G0B317"          ' テーブル2.Ｇ１単価（Ｑ７）
        Sql_Select_Set += ",tb2.G0B320 as tb2_G0B320"          ' テーブル2.単価（Ｑ２）
        Sql_Select_Set += ",tb2.G0B321 as tb2_G0B321"          ' テーブル2.Ｇ２単価（Ｑ８）
        Sql_Select_Set += ",tb2.G0B322 as tb2_G0B322"          ' テーブル2.Ｇ３単価（Ｑ９）
        Sql_Select_Set += ",tb2.G0B323 as tb2_G0B323"          ' テーブル2.Ｇ４単価（Ｑ１０）
        ' G0B324 is not among the selected tb2 columns; the list goes from G0B323 to G0B325.
        Sql_Select_Set += ",tb2.G0B325 as tb2_G0B325"          ' テーブル2.Ｇ５単価（Ｑ１１）
        Sql_Select_Set += ",tb2.G0B473 as tb2_G0B473"          ' テーブル2.A
        Sql_Select_Set += ",tb2.G0B474 as tb2_G0B474"          ' テーブル2.B
        Sql_Select_Set += ",tb2.G0B475 as tb2_G0B475"          ' テーブル2.材料加工費（a3+a4）
        Sql_Select_Set += ",tb2.G0B476 as tb2_G0B476"          ' テーブル2.契約保証金（1/3）
        Sql_Select_Set += ",tb2.G0B477 as tb2_G0B477"          ' テーブル2.Ｂ（１－３４）
        Sql_Select_Set += ",tb2.G0B478 as tb2_G0B478"          ' テーブル2.D
        Sql_Select_Set += ",tb2.G0B479 as tb2_G0B479"          ' テーブル2.E
        Sql_Select_Set += ",tb2.G0B480 as tb2_G0B480"          ' テーブル2.F
        Sql_Select_Set += ",tb2.G0B481 as tb2_G0B481"          ' テーブル2.G
        Sql_Select_Set += ",tb2.G0B482 as tb2_G0B482"          ' テーブル2.（Gの内Kに充当額）
        Sql_Select_Set += ",tb2.G0B483 as tb2_G0B483"          ' テーブル2.（Gの内Mに充当額）
        Sql_Select_Set += ",tb2.G0B484 as tb2_G0B484"          ' テーブル2.H
        Sql_Select_Set += ",tb2.G0B485 as tb2_G0B485"          ' テーブル2.J
        Sql_Select_Set += ",tb2.G0B486 as tb2_G0B486"          ' テーブル2.下請契約
        Sql_Select_Set += ",tb2.G0B487 as tb2_G0B487"          ' テーブル2.材料加工費
        Sql_Select_Set += ",tb2.G0B488 as tb2_G0B488"          ' テーブル2.建設機械（Ｈ）
        Sql_Select_Set += ",tb2.G0B489 as tb2_G0B489"          ' テーブル2.労務(Ｉ)
        Sql_Select_Set += ",tb2.G0B490 as tb2_G0B490"          ' テーブル2.赤黒等
        Sql_Select_Set += ",tb2.G0B491 as tb2_G0B491"          ' テーブル2.計画増減
        Sql_Select_Set += ",tb2.G0B492 as tb2_G0B492"          ' テーブル2.Ｔの内残工事に充当額
        ' UPDCHK exists in both tables, so it is selected twice under the aliases tb1_UPDCHK and
        ' tb2_UPDCHK. Without separate aliases the two values could not be told apart in the
        ' result.
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"          ' テーブル1.更新チェック
        Sql_Select_Set += ",tb2.UPDCHK as tb2_UPDCHK"          ' テーブル2.更新チェック

        ' Both tables take part through an inner join, so a key that has a row in GETUB0 but none
        ' in GETUB02 returns no row at all.
        Sql_Select_Set += " from GETUB0 as tb1"                           ' 計画_基本 E-G0B用
        ' The join matches on all four key columns, TCD, HCD, NENDO and TUKI, which are the same
        ' four the where clause fixes.
        Sql_Select_Set += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"

        ' TCD and HCD are written into the text without quotes, while NENDO and TUKI are wrapped
        ' in single quotes. With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 5 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 7, the clause begins "where
        ' tb1.TCD = 5 and tb1.HCD = 7 and tb1.NENDO = '…'". The values are joined into the
        ' statement as text, not passed as parameters.
        Sql_Select_Set += "  where tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & "  and  tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                        & "  and  tb1.NENDO = '" & gﾈﾝﾄﾞ & "'" _
                        & "  and  tb1.TUKI = '" & gﾈﾝｹﾞﾂ & "'"

        ' The statement ends with a semicolon, so any text added after this call would come after
        ' the statement terminator.
        Sql_Select_Set += ";"

    End Function

#End Region

End Class
