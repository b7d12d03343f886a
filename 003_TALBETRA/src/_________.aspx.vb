' Partial page class behind one data-entry screen, holding the handlers for its check, register,
' specification and back buttons. Sql_Update_Set_02 builds an UPDATE for JISY07002 from the page's
' text controls. The register handler runs Data_Update, two ClsKousin calls and Data_Set on one
' connection inside one transaction. On failure it rolls back and restores the gupdchk tokens. The
' back handler picks its branch from 戻るボタン.OnClientClick, which a successful register clears:
' after a save it calls ClsJan.JS画, otherwise it may delete the JISY07001/JISY07002 rows for the
' current key. JMsgBox and Window_Open only register client script, so their effects appear when
' the page is rendered.
Partial Public Class J06001画
    Inherits System.Web.UI.Page

    '---------------------------------------------------------------------------
    'Function   : 金額集計パラメータ取得
    '
    'Parameters :
    '
    'Returns    : string パラメータ
    '
    'Explain    :
    '
    'Histroy   88:SQL追加（比率区分）
    '---------------------------------------------------------------------------
    Private Function Sql_Update_Set_02() As String
        ' 93,寸断様式6（1）の計算に要する都道府県別高額負担額の表のデータを格納する。様式6（1）の更新発行
        Dim txt As String
        ' 93,寸断　下記2行　仕様解析表によって追加
        txt = "UPDATE JISY07002 SET "
        ' Each Decimal.Parse throws a FormatException on empty or non-numeric text, so every
        ' numeric control must hold a parsable number before this method is called. Parsing then
        ' re-emitting with ToString normalises the input: under a culture whose group separator is
        ' a comma, " 1,200 " becomes 1200 and is written unquoted as a SQL number.
        txt = txt + " J3021 =  " + Decimal.Parse(J3021.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3031 =  " + Decimal.Parse(J3031.Text).ToString()                       '93,寸断　(  66123 )"
        ' Text columns go through cm.SanitizeSQL and are wrapped in single quotes, unlike the
        ' numeric columns around them. From here to J304509 the same seven-column group repeats
        ' for suffixes 01 to 09: one quoted J3040nn, then numeric J3041nn, J3042nn, J3047nn,
        ' J3048nn, J3044nn, J3045nn, in that order.
        txt = txt + ",J304001 = '" + cm.SanitizeSQL(J304001.Text) + "'"            '88,　比率区分
        txt = txt + ",J304101 =  " + Decimal.Parse(J304101.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304201 =  " + Decimal.Parse(J304201.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304701 =  " + Decimal.Parse(J304701.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304801 =  " + Decimal.Parse(J304801.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J304401 =  " + Decimal.Parse(J304401.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304501 =  " + Decimal.Parse(J304501.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304002 = '" + cm.SanitizeSQL(J304002.Text) + "'"            '88,　比率区分
        txt = txt + ",J304102 =  " + Decimal.Parse(J304102.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304202 =  " + Decimal.Parse(J304202.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304702 =  " + Decimal.Parse(J304702.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304802 =  " + Decimal.Parse(J304802.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J304402 =  " + Decimal.Parse(J304402.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304502 =  " + Decimal.Parse(J304502.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304003 = '" + cm.SanitizeSQL(J304003.Text) + "'"            '88,　比率区分
        txt = txt + ",J304103 =  " + Decimal.Parse(J304103.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304203 =  " + Decimal.Parse(J304203.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304703 =  " + Decimal.Parse(J304703.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304803 =  " + Decimal.Parse(J304803.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J304403 =  " + Decimal.Parse(J304403.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304503 =  " + Decimal.Parse(J304503.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304004 = '" + cm.SanitizeSQL(J304004.Text) + "'"            '88,　比率区分
        txt = txt + ",J304104 =  " + Decimal.Parse(J304104.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304204 =  " + Decimal.Parse(J304204.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304704 =  " + Decimal.Parse(J304704.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304804 =  " + Decimal.Parse(J304804.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J304404 =  " + Decimal.Parse(J304404.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304504 =  " + Decimal.Parse(J304504.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304005 = '" + cm.SanitizeSQL(J304005.Text) + "'"            '88,　比率区分
        txt = txt + ",J304105 =  " + Decimal.Parse(J304105.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304205 =  " + Decimal.Parse(J304205.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304705 =  " + Decimal.Parse(J304705.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304805 =  " + Decimal.Parse(J304805.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J304405 =  " + Decimal.Parse(J304405.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304505 =  " + Decimal.Parse(J304505.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304006 = '" + cm.SanitizeSQL(J304006.Text) + "'"            '88,　比率区分
        txt = txt + ",J304106 =  " + Decimal.Parse(J304106.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304206 =  " + Decimal.Parse(J304206.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304706 =  " + Decimal.Parse(J304706.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304806 =  " + Decimal.Parse(J304806.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J304406 =  " + Decimal.Parse(J304406.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304506 =  " + Decimal.Parse(J304506.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304007 = '" + cm.SanitizeSQL(J304007.Text) + "'"            '88,　比率区分
        txt = txt + ",J304107 =  " + Decimal.Parse(J304107.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304207 =  " + Decimal.Parse(J304207.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304707 =  " + Decimal.Parse(J304707.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304807 =  " + Decimal.Parse(J304807.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J304407 =  " + Decimal.Parse(J304407.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304507 =  " + Decimal.Parse(J304507.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304008 = '" + cm.SanitizeSQL(J304008.Text) + "'"            '88,　比率区分
        txt = txt + ",J304108 =  " + Decimal.Parse(J304108.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304208 =  " + Decimal.Parse(J304208.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304708 =  " + Decimal.Parse(J304708.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304808 =  " + Decimal.Parse(J304808.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J304408 =  " + Decimal.Parse(J304408.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304508 =  " + Decimal.Parse(J304508.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304009 = '" + cm.SanitizeSQL(J304009.Text) + "'"            '88,　比率区分
        txt = txt + ",J304109 =  " + Decimal.Parse(J304109.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304209 =  " + Decimal.Parse(J304209.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304709 =  " + Decimal.Parse(J304709.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304809 =  " + Decimal.Parse(J304809.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J304409 =  " + Decimal.Parse(J304409.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J304509 =  " + Decimal.Parse(J304509.Text).ToString()                   '93,寸断　(  66123 )"
        ' Eleven single numeric J32xx columns follow the nine groups; their order in the string
        ' has no effect on the UPDATE.
        txt = txt + ",J3201 =  " + Decimal.Parse(J3201.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3202 =  " + Decimal.Parse(J3202.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3207 =  " + Decimal.Parse(J3207.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3208 =  " + Decimal.Parse(J3208.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3205 =  " + Decimal.Parse(J3205.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3211 =  " + Decimal.Parse(J3211.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3212 =  " + Decimal.Parse(J3212.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3217 =  " + Decimal.Parse(J3217.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3218 =  " + Decimal.Parse(J3218.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3215 =  " + Decimal.Parse(J3215.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3221 =  " + Decimal.Parse(J3221.Text).ToString()                       '93,寸断　(  66123 )"
        ' The J4 block mirrors the J3 block exactly: J4021 and J4031, then nine seven-column
        ' groups J4040nn to J4045nn with the text column quoted, then the J42xx columns. A new
        ' column must be added to both the SET list and the page controls, or the page will not
        ' compile.
        txt = txt + ",J4021 =  " + Decimal.Parse(J4021.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4031 =  " + Decimal.Parse(J4031.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J404001 = '" + cm.SanitizeSQL(J404001.Text) + "'"            '88,　比率区分
        txt = txt + ",J404101 =  " + Decimal.Parse(J404101.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404201 =  " + Decimal.Parse(J404201.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404701 =  " + Decimal.Parse(J404701.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404801 =  " + Decimal.Parse(J404801.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J404401 =  " + Decimal.Parse(J404401.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404501 =  " + Decimal.Parse(J404501.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404002 = '" + cm.SanitizeSQL(J404002.Text) + "'"            '88,　比率区分
        txt = txt + ",J404102 =  " + Decimal.Parse(J404102.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404202 =  " + Decimal.Parse(J404202.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404702 =  " + Decimal.Parse(J404702.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404802 =  " + Decimal.Parse(J404802.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J404402 =  " + Decimal.Parse(J404402.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404502 =  " + Decimal.Parse(J404502.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404003 = '" + cm.SanitizeSQL(J404003.Text) + "'"            '88,　比率区分
        txt = txt + ",J404103 =  " + Decimal.Parse(J404103.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404203 =  " + Decimal.Parse(J404203.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404703 =  " + Decimal.Parse(J404703.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404803 =  " + Decimal.Parse(J404803.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J404403 =  " + Decimal.Parse(J404403.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404503 =  " + Decimal.Parse(J404503.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404004 = '" + cm.SanitizeSQL(J404004.Text) + "'"            '88,　比率区分
        txt = txt + ",J404104 =  " + Decimal.Parse(J404104.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404204 =  " + Decimal.Parse(J404204.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404704 =  " + Decimal.Parse(J404704.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404804 =  " + Decimal.Parse(J404804.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J404404 =  " + Decimal.Parse(J404404.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404504 =  " + Decimal.Parse(J404504.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404005 = '" + cm.SanitizeSQL(J404005.Text) + "'"            '88,　比率区分
        txt = txt + ",J404105 =  " + Decimal.Parse(J404105.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404205 =  " + Decimal.Parse(J404205.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404705 =  " + Decimal.Parse(J404705.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404805 =  " + Decimal.Parse(J404805.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J404405 =  " + Decimal.Parse(J404405.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404505 =  " + Decimal.Parse(J404505.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404006 = '" + cm.SanitizeSQL(J404006.Text) + "'"            '88,　比率区分
        txt = txt + ",J404106 =  " + Decimal.Parse(J404106.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404206 =  " + Decimal.Parse(J404206.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404706 =  " + Decimal.Parse(J404706.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404806 =  " + Decimal.Parse(J404806.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J404406 =  " + Decimal.Parse(J404406.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404506 =  " + Decimal.Parse(J404506.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404007 = '" + cm.SanitizeSQL(J404007.Text) + "'"            '88,　比率区分
        txt = txt + ",J404107 =  " + Decimal.Parse(J404107.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404207 =  " + Decimal.Parse(J404207.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404707 =  " + Decimal.Parse(J404707.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404807 =  " + Decimal.Parse(J404807.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J404407 =  " + Decimal.Parse(J404407.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404507 =  " + Decimal.Parse(J404507.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404008 = '" + cm.SanitizeSQL(J404008.Text) + "'"            '88,　比率区分
        txt = txt + ",J404108 =  " + Decimal.Parse(J404108.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404208 =  " + Decimal.Parse(J404208.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404708 =  " + Decimal.Parse(J404708.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404808 =  " + Decimal.Parse(J404808.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J404408 =  " + Decimal.Parse(J404408.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404508 =  " + Decimal.Parse(J404508.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404009 = '" + cm.SanitizeSQL(J404009.Text) + "'"            '88,　比率区分
        txt = txt + ",J404109 =  " + Decimal.Parse(J404109.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404209 =  " + Decimal.Parse(J404209.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404709 =  " + Decimal.Parse(J404709.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404809 =  " + Decimal.Parse(J404809.Text).ToString()                     '93,寸断　(  66123 )"
        txt = txt + ",J404409 =  " + Decimal.Parse(J404409.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J404509 =  " + Decimal.Parse(J404509.Text).ToString()                   '93,寸断　(  66123 )"
        txt = txt + ",J4201 =  " + Decimal.Parse(J4201.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4202 =  " + Decimal.Parse(J4202.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4207 =  " + Decimal.Parse(J4207.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4208 =  " + Decimal.Parse(J4208.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4205 =  " + Decimal.Parse(J4205.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4211 =  " + Decimal.Parse(J4211.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4212 =  " + Decimal.Parse(J4212.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4217 =  " + Decimal.Parse(J4217.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4218 =  " + Decimal.Parse(J4218.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4215 =  " + Decimal.Parse(J4215.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4221 =  " + Decimal.Parse(J4221.Text).ToString()                       '93,寸断　(  66123 )"
        ' These J52xx columns have no matching grouped block; they are plain numeric assignments
        ' like the rest.
        txt = txt + ",J5211 =  " + Decimal.Parse(J5211.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J5212 =  " + Decimal.Parse(J5212.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J5217 =  " + Decimal.Parse(J5217.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J5219 =  " + Decimal.Parse(J5219.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J5215 =  " + Decimal.Parse(J5215.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J5213 =  " + Decimal.Parse(J5213.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J5218 =  " + Decimal.Parse(J5218.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J5220 =  " + Decimal.Parse(J5220.Text).ToString()                       '93,寸断　(  66123 )"
        ' One J?191 column for each prefix 1 to 5, all parsed the same way as the other numeric
        ' fields.
        txt = txt + ",J1191 =  " + Decimal.Parse(J1191.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J2191 =  " + Decimal.Parse(J2191.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J3191 =  " + Decimal.Parse(J3191.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J4191 =  " + Decimal.Parse(J4191.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",J5191 =  " + Decimal.Parse(J5191.Text).ToString()                       '93,寸断　(  66123 )"
        txt = txt + ",UPDCHK = '" + gupdchk(0) + "'"

        ' The row is found by NENDO (quoted), TCD and HCD (unquoted numbers), plus DIV = 0. The
        ' extra range test means an HCD outside 1 to 299 matches nothing even when it equals
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; the SQL reads 001 as 1 and 00 as 0.
        txt = txt + "  where NENDO =  '" + gﾈﾝﾄﾞ + "'   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + "  and   HCD between 001 and 299   and   DIV = 00"
        ' The trailing semicolon ends the statement, so the text stays valid if a caller appends
        ' further statements.
        txt = txt + " AND UPDCHK = '" + gupdchk(2) + "';"

        ' Only the SQL text is returned; executing it and checking the affected row count are left
        ' to the caller.
        Return txt
    End Function

    ''' <summary>
    ''' Runs Data_Check only; nothing is written to the database from this button.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Data_Check()

    End Sub
    ''' <summary>
    ''' Saves the screen in one transaction and reports the outcome through JMsgBox, since
    ''' exceptions are caught here and not passed on.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim dbs As New OdbcDbIf
        ' Snapshot of the three gupdchk tokens, so the catch block can restore them after a failed
        ' attempt.
        Dim wUpdChk As String() = {String.Empty, String.Empty, String.Empty}
        Dim MethodName As String = ""

        ' The current method's name is used both in the error log and as the alert title on
        ' failure.
        MethodName = System.Reflection.MethodBase.GetCurrentMethod().Name


        ' Nothing happens unless Gamen_Check returns True; this handler shows no message of its
        ' own when the check fails.
        If Gamen_Check() = True Then

            ' The copy must be taken before any database work, because Data_Update or the later
            ' calls may change gupdchk.
            wUpdChk(0) = gupdchk(0)					            ' 更新前チェック用データの取得
            wUpdChk(1) = gupdchk(1)					            ' 更新前チェック用データの取得
            wUpdChk(2) = gupdchk(2)					            ' 更新前チェック用データの取得
            Try
                dbs.Connect("kokuho", "kokuho", "<password>", -1)	    ' データベースへの接続をオープン
                ' Data_Update, both ClsKousin calls and Data_Set all run inside this transaction,
                ' so they commit together or are rolled back together in the catch block.
                dbs.BeginTransaction()						    ' トランザクション処理の開始宣言
                Data_Update(dbs)                                ' データベースの更新
                ' 様式6（2）へ連動する項目が喪失する項目（J5212埋め）
                Dim klase As New ClsKousin(dbs)
                ' klase is constructed with the same dbs and receives the same three key values
                ' that the UPDATE's WHERE clause uses.
                klase.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                klase.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                klase.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                ' Both calls take 0 and run after Data_Update, so they operate on a connection
                ' that already holds this transaction's uncommitted changes.
                klase.J06001更51(0)
                klase.J06001更52(0)

                ' Data_Set runs last, after the ClsKousin calls, still before the commit.
                Data_Set(dbs)

                ' After the commit, clearing 戻るボタン.OnClientClick is the signal 戻るボタン_Click tests
                ' to take its saved branch; a failed save leaves it as it was.
                dbs.CommitTransaction()						    ' トランザクション処理の終了宣言
                戻るボタン.OnClientClick = ""               ' Close時、更新後のデータを読み込ませる
                ' The success alert is registered only after the commit; a failure anywhere
                ' earlier jumps to the catch block instead.
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' gupdchk(0) is emptied and (1) and (2) are put back from the snapshot. The array
                ' is then written to Session("UpdChk") so the next postback starts from the
                ' pre-attempt tokens.
                gupdchk(0) = String.Empty
                gupdchk(1) = wUpdChk(1)
                gupdchk(2) = wUpdChk(2)
                Session("UpdChk") = gupdchk

                ' Rollback discards every change made through dbs since BeginTransaction,
                ' including those made by Data_Update, klase and Data_Set.
                dbs.RollbackTransaction()					    ' ロールバック

                ' 2023/08/15 脆弱性BOT診断対応 START
                Dim sUserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                ' Browser name and version are joined with no separator: "Chrome" and "120.0" give
                ' "Chrome120.0".
                Dim sBrowserType As String = Request.Browser.Browser + Request.Browser.Version

                ' The seven arguments are substituted into cm.ErrorLogMessageFormat in this order,
                ' so the format's placeholders must follow the same order: address, browser, user
                ' id, class name, method name, exception source, message.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                          sUserHostAddress,
                                          sBrowserType,
                                          guserid,
                                          "J06001画",
                                          MethodName,
                                          ex.Source,
                                          ex.Message))
                ' 2023/08/15 脆弱性BOT診断対応 E N D

                JMsgBox(MethodName, ex.Message)             ' 2023/08/15 脆弱性BOT診断対応
            Finally
                ' Runs on both the success and failure paths, after the commit or rollback.
                dbs.Disconnect()							    ' データベースへの接続をクローズ
            End Try
        End If
    End Sub
    '20220810
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' gﾈﾝﾄﾞ is formatted with "yyyy", so the file opened is PDF/J060001_ followed by the
        ' four-digit year, in a window titled 計算式表示.
        Window_Open("PDF/J060001_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1 the page redirects straight away. Response.Redirect ends the
        ' response, so neither the save-follow-up nor the delete branch below runs.
        If pm.gLock = 1 Then
            ' An empty gmenu falls back to JMENU1.aspx; any other value is used as the target URL
            ' as it stands.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick is what the register handler leaves after a commit, and the
        ' control's view state carries that value into this postback.
        If 戻るボタン.OnClientClick = "" Then
            Dim CCls1 As New ClsJan
            ' Takes the current key values plus fixed arguments, and runs before the log entry and
            ' the redirect.
            CCls1.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（１）", "")
        Else
            Dim dbs As New OdbcDbIf
            Dim SQLStr As String

            ' ジャンプで入ってきた時、キャンセルにより、クリアする。
            SQLStr = "Delete From JISY07001 Where NENDO ='" + gﾈﾝﾄﾞ + "' And DIV = 0 " +
                    " And TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " And HCD = " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + ";"

            ' Both DELETE statements are joined into one semicolon-separated string and sent in a
            ' single ExecuteSql5 call. Unlike the UPDATE, neither DELETE limits HCD to 1 to 299.
            SQLStr = SQLStr + "Delete From JISY07002 Where NENDO ='" + gﾈﾝﾄﾞ + "' And DIV = 0 " +
                    " And TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " And HCD = " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + ";"


            ' The rows are deleted only when cm.Refer2 returns 0 for FLG24 in 実績有無表 for this key;
            ' any other result leaves both tables untouched.
            If cm.Refer2("実績有無表", "FLG24", "NENDO ='" + gﾈﾝﾄﾞ + "' And TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " And HCD = " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString, "") = 0 Then
                ' The connection is opened only when a delete is needed, and no transaction is
                ' started.
                dbs.Connect("kokuho", "kokuho", "<password>", -1)
                ' There is no Catch here: if ExecuteSql5 throws, Finally still disconnects and
                ' disposes, but the exception propagates and the log entry and redirect below are
                ' skipped.
                Try
                    dbs.ExecuteSql5(SQLStr, -1)
                Finally
                    dbs.Disconnect()
                    dbs.Dispose()
                End Try
            End If

            ' The cancel entry is logged whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（１）（キャンセル）", "")
        End If

        ' Both branches end here with the same gmenu or JMENU1.aspx redirect rule as the lock
        ' check above.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new 900x750 window with scrollbars and
    ''' resizing. pTitle is passed as the window name and defaults to 印刷画面.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' A new Random is created per call; its value only builds the script key below.
        Dim rndm As New Random()

        ' 20170712 start
        ' window.vbs で立ち上げる方法が窓複数の時に問題の為close問題が無い新方式に変更
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rndm.Next(99999).ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")


    End Sub

    ''' <summary>
    ''' A second call in the same request is ignored, because the script key is always "Mess1" for
    ''' this page type.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both quote characters are removed from pMsg2 so it cannot end the
        ' single-quoted JavaScript literal. For example, "can't" followed by a CR LF and "save"
        ' becomes "cantsave".
        pMsg2 = pMsg2.Replace(Chr(13), "").Replace(Chr(10), "").Replace("'", "").Replace("""", "")
        ' pMsg1 and pMsg2 are joined by a JavaScript "\n", so the alert shows the title on the
        ' first line and the message on the second.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    '------------------------------------------------------------------------------
    ' 名称：割合区分
    ' 機能：与えられた文字列を変換する
    ' 引数：pStr - 文字列 
    ' 戻値：文字列
    ' 備考：
    ' 履歴： 
    '------------------------------------------------------------------------------
    Private Function 割合区分表示(ByVal pStr As String) As String
        ' Maps characters 5 and 6 of pStr to a full-width digit label; any input that does not fit
        ' one of the two lists yields an empty string.
        Dim result As String
        ' The CInt("0") result is only a starting value and is overwritten whenever pStr has at
        ' least six characters.
        Dim wKariki As Integer = CInt("0")
        ' Input shorter than six characters returns "" without reading the substring. A Nothing
        ' argument throws on .Length instead.
        If pStr.Length < 6 Then
            result = ""
        Else
            ' Val parses the two characters at index 4 and 5 and stops at the first non-digit:
            ' "ABCD17" gives 17, "ABCD3x" gives 3, "ABCDxx" gives 0.
            wKariki = CInt(Val(pStr.Substring(4, 2)))

            ' With input "ABCD17" the code reaches Case 16 to 18 and returns "１". "ABCD31" reaches
            ' Case 30 to 34 and returns "２". "ABCD20" falls to Case Else and returns "".
            Select Case wKariki
                Case 16, 17, 18
                    result = "１"
                Case 30, 31, 32, 33, 34
                    result = "２"
                Case Else
                    result = ""
            End Select
        End If
        割合区分表示 = result
    End Function

End Class
