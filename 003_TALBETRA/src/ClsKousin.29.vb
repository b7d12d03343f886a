' Clears the item columns of chosen JISY07012 rows in two stages. One SELECT picks the rows for
' the year and prefecture held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and then each row gets its own UPDATE
' keyed on PKSEQ. The gikbn1 argument decides which insurers the SELECT covers: the single insurer
' in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, or every insurer in the prefecture whose 保険者マスタ row has SEL = 1. The UPDATE
' resets string columns to '' and count columns to 0, and it writes the key columns back with the
' values just read. The reader from the SELECT stays open while each row's UPDATE runs through db,
' and any failure is rethrown with the method name added.
Imports System
Imports System.Data.SqlClient
Imports System.Web
Imports Microsoft.VisualBasic
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

    '************************************************************************************************
    '**
    '**	機能     : JISY07012 の人間ドック（データ種別06）の検査項目をクリアする更新処理
    '**
    '**	返り値   : True  --> 更新成功
    '**
    '************************************************************************************************

    Public Function J060112更CL2(ByVal gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader;
        ' if that call throws, there is nothing to dispose.
        Dim WW更 As OdbcDataReader = Nothing

        ' The result starts as False, but every failure path below rethrows, so a caller gets
        ' either True or an exception and never a False return.
        J060112更CL2 = False

        '更新対象データを抽出するSQL
        Dim sqlstr As String = "select "

        ' PKSEQ is the only column the WHERE of each UPDATE uses, so every row picked here is
        ' updated on its own by that key; the loop reads values back through the tb1_ aliases, not
        ' the bare column names.
        sqlstr = sqlstr & " tb1.PKSEQ as tb1_PKSEQ"               'PKSEQ
        sqlstr = sqlstr & ",tb1.NENDO as tb1_NENDO"               '年度
        sqlstr = sqlstr & ",tb1.TUKI as tb1_TUKI"                 '月度
        sqlstr = sqlstr & ",tb1.TCD as tb1_TCD"                   '都道府県
        sqlstr = sqlstr & ",tb1.HCD as tb1_HCD"                   '保険者
        sqlstr = sqlstr & ",tb1.DIV as tb1_DIV"                   'データ種別
        sqlstr = sqlstr & ",tb1.CHKKEY as tb1_CHKKEY"             '履歴№
        ' J300101 to J300407 form four groups of seven, and in each group the last two digits 01
        ' to 07 follow the same seven item categories; the UPDATE sets all four groups to an empty
        ' string.
        sqlstr = sqlstr & ",tb1.J300101 as tb1_J300101"           '対象区分(性)
        sqlstr = sqlstr & ",tb1.J300102 as tb1_J300102"           '対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J300103 as tb1_J300103"           '受診者区分
        sqlstr = sqlstr & ",tb1.J300104 as tb1_J300104"           '特定健診検査項目
        sqlstr = sqlstr & ",tb1.J300105 as tb1_J300105"           '労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J300106 as tb1_J300106"           '総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J300107 as tb1_J300107"           'アンケート項目
        sqlstr = sqlstr & ",tb1.J300201 as tb1_J300201"           '対象区分(性)
        sqlstr = sqlstr & ",tb1.J300202 as tb1_J300202"           '対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J300203 as tb1_J300203"           '受診者区分
        sqlstr = sqlstr & ",tb1.J300204 as tb1_J300204"           '特定健診検査項目
        sqlstr = sqlstr & ",tb1.J300205 as tb1_J300205"           '労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J300206 as tb1_J300206"           '総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J300207 as tb1_J300207"           'アンケート項目
        sqlstr = sqlstr & ",tb1.J300301 as tb1_J300301"           '対象区分(性)
        sqlstr = sqlstr & ",tb1.J300302 as tb1_J300302"           '対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J300303 as tb1_J300303"           '受診者区分
        sqlstr = sqlstr & ",tb1.J300304 as tb1_J300304"           '特定健診検査項目
        sqlstr = sqlstr & ",tb1.J300305 as tb1_J300305"           '労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J300306 as tb1_J300306"           '総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J300307 as tb1_J300307"           'アンケート項目
        sqlstr = sqlstr & ",tb1.J300401 as tb1_J300401"           '対象区分(性)
        sqlstr = sqlstr & ",tb1.J300402 as tb1_J300402"           '対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J300403 as tb1_J300403"           '受診者区分
        sqlstr = sqlstr & ",tb1.J300404 as tb1_J300404"           '特定健診検査項目
        sqlstr = sqlstr & ",tb1.J300405 as tb1_J300405"           '労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J300406 as tb1_J300406"           '総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J300407 as tb1_J300407"           'アンケート項目
        ' The J3040 group is reset to an empty string like the groups above, while the J3041,
        ' J3044 and J3045 groups that follow are reset to 0, so a column added here needs the
        ' right kind of reset in the UPDATE.
        sqlstr = sqlstr & ",tb1.J304001 as tb1_J304001"           'J04_特検-受診者実績-対象区分(性)
        sqlstr = sqlstr & ",tb1.J304002 as tb1_J304002"           'J04_特検-受診者実績-対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J304003 as tb1_J304003"           'J04_特検-受診者実績-受診者区分
        sqlstr = sqlstr & ",tb1.J304004 as tb1_J304004"           'J04_特検-受診者実績-特定健診検査項目
        sqlstr = sqlstr & ",tb1.J304005 as tb1_J304005"           'J04_特検-受診者実績-労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J304006 as tb1_J304006"           'J04_特検-受診者実績-総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J304007 as tb1_J304007"           'J04_特検-受診者実績-アンケート項目
        ' Count groups start here; each keeps the same 01 to 07 suffix order as the string groups,
        ' so a suffix means the same category in every block.
        sqlstr = sqlstr & ",tb1.J304101 as tb1_J304101"           'J04_特検-受診者数_(ｱ)対象区分(性)
        sqlstr = sqlstr & ",tb1.J304102 as tb1_J304102"           'J04_特検-受診者数_(ｱ)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J304103 as tb1_J304103"           'J04_特検-受診者数_(ｱ)受診者区分
        sqlstr = sqlstr & ",tb1.J304104 as tb1_J304104"           'J04_特検-受診者数_(ｱ)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J304105 as tb1_J304105"           'J04_特検-受診者数_(ｱ)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J304106 as tb1_J304106"           'J04_特検-受診者数_(ｱ)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J304107 as tb1_J304107"           'J04_特検-受診者数_(ｱ)アンケート項目
        sqlstr = sqlstr & ",tb1.J304401 as tb1_J304401"           'J04_特検-受診者数_(ｲ)対象区分(性)
        sqlstr = sqlstr & ",tb1.J304402 as tb1_J304402"           'J04_特検-受診者数_(ｲ)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J304403 as tb1_J304403"           'J04_特検-受診者数_(ｲ)受診者区分
        sqlstr = sqlstr & ",tb1.J304404 as tb1_J304404"           'J04_特検-受診者数_(ｲ)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J304405 as tb1_J304405"           'J04_特検-受診者数_(ｲ)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J304406 as tb1_J304406"           'J04_特検-受診者数_(ｲ)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J304407 as tb1_J304407"           'J04_特検-受診者数_(ｲ)アンケート項目
        sqlstr = sqlstr & ",tb1.J304501 as tb1_J304501"           'J04_特検-受診者数_(ｳ)対象区分(性)
        sqlstr = sqlstr & ",tb1.J304502 as tb1_J304502"           'J04_特検-受診者数_(ｳ)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J304503 as tb1_J304503"           'J04_特検-受診者数_(ｳ)受診者区分
        sqlstr = sqlstr & ",tb1.J304504 as tb1_J304504"           'J04_特検-受診者数_(ｳ)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J304505 as tb1_J304505"           'J04_特検-受診者数_(ｳ)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J304506 as tb1_J304506"           'J04_特検-受診者数_(ｳ)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J304507 as tb1_J304507"           'J04_特検-受診者数_(ｳ)アンケート項目
        ' J3341/J3345 and J3641/J3645 are further count groups, also set to 0 by the UPDATE; with
        ' the three J304 count groups they make 49 count columns in the J3 half.
        sqlstr = sqlstr & ",tb1.J334101 as tb1_J334101"           'J03-04_受診者数_(5)対象区分(性)
        sqlstr = sqlstr & ",tb1.J334102 as tb1_J334102"           'J03-04_受診者数_(5)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J334103 as tb1_J334103"           'J03-04_受診者数_(5)受診者区分
        sqlstr = sqlstr & ",tb1.J334104 as tb1_J334104"           'J03-04_受診者数_(5)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J334105 as tb1_J334105"           'J03-04_受診者数_(5)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J334106 as tb1_J334106"           'J03-04_受診者数_(5)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J334107 as tb1_J334107"           'J03-04_受診者数_(5)アンケート項目
        sqlstr = sqlstr & ",tb1.J334501 as tb1_J334501"           'J03-04_受診者数_(6)対象区分(性)
        sqlstr = sqlstr & ",tb1.J334502 as tb1_J334502"           'J03-04_受診者数_(6)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J334503 as tb1_J334503"           'J03-04_受診者数_(6)受診者区分
        sqlstr = sqlstr & ",tb1.J334504 as tb1_J334504"           'J03-04_受診者数_(6)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J334505 as tb1_J334505"           'J03-04_受診者数_(6)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J334506 as tb1_J334506"           'J03-04_受診者数_(6)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J334507 as tb1_J334507"           'J03-04_受診者数_(6)アンケート項目
        sqlstr = sqlstr & ",tb1.J364101 as tb1_J364101"           'J03_交差_受診者数_(7)対象区分(性)
        sqlstr = sqlstr & ",tb1.J364102 as tb1_J364102"           'J03_交差_受診者数_(7)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J364103 as tb1_J364103"           'J03_交差_受診者数_(7)受診者区分
        sqlstr = sqlstr & ",tb1.J364104 as tb1_J364104"           'J03_交差_受診者数_(7)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J364105 as tb1_J364105"           'J03_交差_受診者数_(7)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J364106 as tb1_J364106"           'J03_交差_受診者数_(7)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J364107 as tb1_J364107"           'J03_交差_受診者数_(7)アンケート項目
        sqlstr = sqlstr & ",tb1.J364501 as tb1_J364501"           'J03_交差_受診者数_(8)対象区分(性)
        sqlstr = sqlstr & ",tb1.J364502 as tb1_J364502"           'J03_交差_受診者数_(8)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J364503 as tb1_J364503"           'J03_交差_受診者数_(8)受診者区分
        sqlstr = sqlstr & ",tb1.J364504 as tb1_J364504"           'J03_交差_受診者数_(8)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J364505 as tb1_J364505"           'J03_交差_受診者数_(8)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J364506 as tb1_J364506"           'J03_交差_受診者数_(8)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J364507 as tb1_J364507"           'J03_交差_受診者数_(8)アンケート項目
        ' From here the J4 columns repeat the J3 layout one to one, with J400, J404, J434 and J464
        ' in place of J300, J304, J334 and J364, giving 84 columns in each half; the UPDATE clears
        ' both halves in the same way.
        sqlstr = sqlstr & ",tb1.J400101 as tb1_J400101"           '対象区分(性)
        sqlstr = sqlstr & ",tb1.J400102 as tb1_J400102"           '対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J400103 as tb1_J400103"           '受診者区分
        sqlstr = sqlstr & ",tb1.J400104 as tb1_J400104"           '特定健診検査項目
        sqlstr = sqlstr & ",tb1.J400105 as tb1_J400105"           '労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J400106 as tb1_J400106"           '総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J400107 as tb1_J400107"           'アンケート項目
        sqlstr = sqlstr & ",tb1.J400201 as tb1_J400201"           '対象区分(性)
        sqlstr = sqlstr & ",tb1.J400202 as tb1_J400202"           '対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J400203 as tb1_J400203"           '受診者区分
        sqlstr = sqlstr & ",tb1.J400204 as tb1_J400204"           '特定健診検査項目
        sqlstr = sqlstr & ",tb1.J400205 as tb1_J400205"           '労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J400206 as tb1_J400206"           '総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J400207 as tb1_J400207"           'アンケート項目
        sqlstr = sqlstr & ",tb1.J400301 as tb1_J400301"           '対象区分(性)
        sqlstr = sqlstr & ",tb1.J400302 as tb1_J400302"           '対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J400303 as tb1_J400303"           '受診者区分
        sqlstr = sqlstr & ",tb1.J400304 as tb1_J400304"           '特定健診検査項目
        sqlstr = sqlstr & ",tb1.J400305 as tb1_J400305"           '労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J400306 as tb1_J400306"           '総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J400307 as tb1_J400307"           'アンケート項目
        sqlstr = sqlstr & ",tb1.J400401 as tb1_J400401"           '対象区分(性)
        sqlstr = sqlstr & ",tb1.J400402 as tb1_J400402"           '対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J400403 as tb1_J400403"           '受診者区分
        sqlstr = sqlstr & ",tb1.J400404 as tb1_J400404"           '特定健診検査項目
        sqlstr = sqlstr & ",tb1.J400405 as tb1_J400405"           '労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J400406 as tb1_J400406"           '総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J400407 as tb1_J400407"           'アンケート項目
        sqlstr = sqlstr & ",tb1.J404001 as tb1_J404001"           'J04_特検-受診者実績-対象区分(性)
        sqlstr = sqlstr & ",tb1.J404002 as tb1_J404002"           'J04_特検-受診者実績-対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J404003 as tb1_J404003"           'J04_特検-受診者実績-受診者区分
        sqlstr = sqlstr & ",tb1.J404004 as tb1_J404004"           'J04_特検-受診者実績-特定健診検査項目
        sqlstr = sqlstr & ",tb1.J404005 as tb1_J404005"           'J04_特検-受診者実績-労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J404006 as tb1_J404006"           'J04_特検-受診者実績-総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J404007 as tb1_J404007"           'J04_特検-受診者実績-アンケート項目
        sqlstr = sqlstr & ",tb1.J404101 as tb1_J404101"           'J04_特検-受診者数_(ｱ)対象区分(性)
        sqlstr = sqlstr & ",tb1.J404102 as tb1_J404102"           'J04_特検-受診者数_(ｱ)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J404103 as tb1_J404103"           'J04_特検-受診者数_(ｱ)受診者区分
        sqlstr = sqlstr & ",tb1.J404104 as tb1_J404104"           'J04_特検-受診者数_(ｱ)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J404105 as tb1_J404105"           'J04_特検-受診者数_(ｱ)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J404106 as tb1_J404106"           'J04_特検-受診者数_(ｱ)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J404107 as tb1_J404107"           'J04_特検-受診者数_(ｱ)アンケート項目
        sqlstr = sqlstr & ",tb1.J404401 as tb1_J404401"           'J04_特検-受診者数_(ｲ)対象区分(性)
        sqlstr = sqlstr & ",tb1.J404402 as tb1_J404402"           'J04_特検-受診者数_(ｲ)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J404403 as tb1_J404403"           'J04_特検-受診者数_(ｲ)受診者区分
        sqlstr = sqlstr & ",tb1.J404404 as tb1_J404404"           'J04_特検-受診者数_(ｲ)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J404405 as tb1_J404405"           'J04_特検-受診者数_(ｲ)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J404406 as tb1_J404406"           'J04_特検-受診者数_(ｲ)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J404407 as tb1_J404407"           'J04_特検-受診者数_(ｲ)アンケート項目
        sqlstr = sqlstr & ",tb1.J404501 as tb1_J404501"           'J04_特検-受診者数_(ｳ)対象区分(性)
        sqlstr = sqlstr & ",tb1.J404502 as tb1_J404502"           'J04_特検-受診者数_(ｳ)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J404503 as tb1_J404503"           'J04_特検-受診者数_(ｳ)受診者区分
        sqlstr = sqlstr & ",tb1.J404504 as tb1_J404504"           'J04_特検-受診者数_(ｳ)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J404505 as tb1_J404505"           'J04_特検-受診者数_(ｳ)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J404506 as tb1_J404506"           'J04_特検-受診者数_(ｳ)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J404507 as tb1_J404507"           'J04_特検-受診者数_(ｳ)アンケート項目
        sqlstr = sqlstr & ",tb1.J434101 as tb1_J434101"           'J03-04_受診者数_(5)対象区分(性)
        sqlstr = sqlstr & ",tb1.J434102 as tb1_J434102"           'J03-04_受診者数_(5)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J434103 as tb1_J434103"           'J03-04_受診者数_(5)受診者区分
        sqlstr = sqlstr & ",tb1.J434104 as tb1_J434104"           'J03-04_受診者数_(5)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J434105 as tb1_J434105"           'J03-04_受診者数_(5)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J434106 as tb1_J434106"           'J03-04_受診者数_(5)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J434107 as tb1_J434107"           'J03-04_受診者数_(5)アンケート項目
        sqlstr = sqlstr & ",tb1.J434501 as tb1_J434501"           'J03-04_受診者数_(6)対象区分(性)
        sqlstr = sqlstr & ",tb1.J434502 as tb1_J434502"           'J03-04_受診者数_(6)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J434503 as tb1_J434503"           'J03-04_受診者数_(6)受診者区分
        sqlstr = sqlstr & ",tb1.J434504 as tb1_J434504"           'J03-04_受診者数_(6)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J434505 as tb1_J434505"           'J03-04_受診者数_(6)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J434506 as tb1_J434506"           'J03-04_受診者数_(6)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J434507 as tb1_J434507"           'J03-04_受診者数_(6)アンケート項目
        sqlstr = sqlstr & ",tb1.J464101 as tb1_J464101"           'J03_交差_受診者数_(7)対象区分(性)
        sqlstr = sqlstr & ",tb1.J464102 as tb1_J464102"           'J03_交差_受診者数_(7)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J464103 as tb1_J464103"           'J03_交差_受診者数_(7)受診者区分
        sqlstr = sqlstr & ",tb1.J464104 as tb1_J464104"           'J03_交差_受診者数_(7)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J464105 as tb1_J464105"           'J03_交差_受診者数_(7)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J464106 as tb1_J464106"           'J03_交差_受診者数_(7)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J464107 as tb1_J464107"           'J03_交差_受診者数_(7)アンケート項目
        sqlstr = sqlstr & ",tb1.J464501 as tb1_J464501"           'J03_交差_受診者数_(8)対象区分(性)
        sqlstr = sqlstr & ",tb1.J464502 as tb1_J464502"           'J03_交差_受診者数_(8)対象区分(年齢)
        sqlstr = sqlstr & ",tb1.J464503 as tb1_J464503"           'J03_交差_受診者数_(8)受診者区分
        sqlstr = sqlstr & ",tb1.J464504 as tb1_J464504"           'J03_交差_受診者数_(8)特定健診検査項目
        sqlstr = sqlstr & ",tb1.J464505 as tb1_J464505"           'J03_交差_受診者数_(8)労働安全衛生法による健康診断検査項目
        sqlstr = sqlstr & ",tb1.J464506 as tb1_J464506"           'J03_交差_受診者数_(8)総合健診各省共通検査項目
        sqlstr = sqlstr & ",tb1.J464507 as tb1_J464507"           'J03_交差_受診者数_(8)アンケート項目
        ' The WHERE built next puts the two insurer branches inside one pair of parentheses, so
        ' the year, the prefecture, the HCD range 300 to 887 and DIV = 06 (read as the number 6)
        ' apply to both branches. In the second branch the 保険者マスタ lookup is a scalar subquery: an
        ' insurer with no master row yields NULL, which never equals 1, so that insurer is left
        ' out. More than one master row for the same TCD and HCD makes the query fail, and that
        ' failure reaches the Catch below.
        sqlstr = sqlstr & " from JISY07012 as tb1"
        ' gikbn1 goes into the SQL as a literal, so the database compares a constant with 0 or 1
        ' and at most one branch can be true. With gikbn1 = 0 the text reads "(tb1.HCD = … and 0 =
        ' 0) or (… and 0 = 1)", so only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is picked. With gikbn1 = 1 the
        ' first branch fails, and each insurer whose master SEL is 1 is picked. Any other value
        ' makes both branches false, so no rows match and the method still returns True.
        sqlstr = sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
                        & " or ( (select SEL from 保険者マスタ where " _
                        & " TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD)  = 1" _
                        & "  and   " & gikbn1.ToString & "= 1))" _
                        & " and  tb1.HCD between 300 and 887 " _
                        & " and  tb1.DIV = 06 "

        ' The SELECT and every UPDATE sit inside this Try, so a failure at any stage is wrapped
        ' the same way and the reader is still released.
        Try

            ' ExecuteSql2 hands back an OdbcDataReader over the picked rows; this method keeps it
            ' open across the whole loop and disposes of it in Finally.
            WW更 = db.ExecuteSql2(sqlstr)

            ' With no matching rows the loop is skipped and the method still reports success, so
            ' an empty selection is not treated as an error.
            If WW更.HasRows Then
                ' Each Read moves to the next picked row, and that row's UPDATE is sent before the
                ' reader advances, so rows are cleared one at a time in reader order.
                While WW更.Read()

                    ' A new statement is built for every row because the key values and PKSEQ
                    ' change from row to row.
                    Dim sqlstr2 As String = "UPDATE JISY07012 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are set back to the values just read from
                    ' the same row, so they keep their contents. NENDO and CHKKEY are written in
                    ' quotes as text, and TCD, HCD and DIV are written unquoted, the same way the
                    ' WHERE above compares NENDO, TCD and HCD.
                    sqlstr2 += " NENDO =  '" & WW更("tb1_NENDO") & "'"
                    sqlstr2 += ",TCD =  " & WW更("tb1_TCD")
                    sqlstr2 += ",HCD =  " & WW更("tb1_HCD")
                    sqlstr2 += ",DIV =  " & WW更("tb1_DIV")
                    sqlstr2 += ",CHKKEY =  '" & WW更("tb1_CHKKEY") & "'"
                    ' The four J300 groups get an empty string rather than NULL, so after this
                    ' method these columns hold '' and not a missing value.
                    sqlstr2 += ",J300101 =  ''"
                    sqlstr2 += ",J300102 =  ''"
                    sqlstr2 += ",J300103 =  ''"
                    sqlstr2 += ",J300104 =  ''"
                    sqlstr2 += ",J300105 =  ''"
                    sqlstr2 += ",J300106 =  ''"
                    sqlstr2 += ",J300107 =  ''"
                    sqlstr2 += ",J300201 =  ''"
                    sqlstr2 += ",J300202 =  ''"
                    sqlstr2 += ",J300203 =  ''"
                    sqlstr2 += ",J300204 =  ''"
                    sqlstr2 += ",J300205 =  ''"
                    sqlstr2 += ",J300206 =  ''"
                    sqlstr2 += ",J300207 =  ''"
                    sqlstr2 += ",J300301 =  ''"
                    sqlstr2 += ",J300302 =  ''"
                    sqlstr2 += ",J300303 =  ''"
                    sqlstr2 += ",J300304 =  ''"
                    sqlstr2 += ",J300305 =  ''"
                    sqlstr2 += ",J300306 =  ''"
                    sqlstr2 += ",J300307 =  ''"
                    sqlstr2 += ",J300401 =  ''"
                    sqlstr2 += ",J300402 =  ''"
                    sqlstr2 += ",J300403 =  ''"
                    sqlstr2 += ",J300404 =  ''"
                    sqlstr2 += ",J300405 =  ''"
                    sqlstr2 += ",J300406 =  ''"
                    sqlstr2 += ",J300407 =  ''"
                    ' The J3040 group is the last block of the J3 half to get an empty string;
                    ' from the next block on, the reset value is a number.
                    sqlstr2 += ",J304001 =  ''"
                    sqlstr2 += ",J304002 =  ''"
                    sqlstr2 += ",J304003 =  ''"
                    sqlstr2 += ",J304004 =  ''"
                    sqlstr2 += ",J304005 =  ''"
                    sqlstr2 += ",J304006 =  ''"
                    sqlstr2 += ",J304007 =  ''"
                    ' The J3 count groups are set to 0 from here; & 0 adds the digit to the
                    ' statement text, so this line contributes ",J304101 =  0".
                    sqlstr2 += ",J304101 =  " & 0
                    sqlstr2 += ",J304102 =  " & 0
                    sqlstr2 += ",J304103 =  " & 0
                    sqlstr2 += ",J304104 =  " & 0
                    sqlstr2 += ",J304105 =  " & 0
                    sqlstr2 += ",J304106 =  " & 0
                    sqlstr2 += ",J304107 =  " & 0
                    sqlstr2 += ",J304401 =  " & 0
                    sqlstr2 += ",J304402 =  " & 0
                    sqlstr2 += ",J304403 =  " & 0
                    sqlstr2 += ",J304404 =  " & 0
                    sqlstr2 += ",J304405 =  " & 0
                    sqlstr2 += ",J304406 =  " & 0
                    sqlstr2 += ",J304407 =  " & 0
                    sqlstr2 += ",J304501 =  " & 0
                    sqlstr2 += ",J304502 =  " & 0
                    sqlstr2 += ",J304503 =  " & 0
                    sqlstr2 += ",J304504 =  " & 0
                    sqlstr2 += ",J304505 =  " & 0
                    sqlstr2 += ",J304506 =  " & 0
                    sqlstr2 += ",J304507 =  " & 0
                    ' The J334 and J364 groups get the same zero reset, which completes the J3
                    ' half: 35 columns set to '' and 49 set to 0.
                    sqlstr2 += ",J334101 =  " & 0
                    sqlstr2 += ",J334102 =  " & 0
                    sqlstr2 += ",J334103 =  " & 0
                    sqlstr2 += ",J334104 =  " & 0
                    sqlstr2 += ",J334105 =  " & 0
                    sqlstr2 += ",J334106 =  " & 0
                    sqlstr2 += ",J334107 =  " & 0
                    sqlstr2 += ",J334501 =  " & 0
                    sqlstr2 += ",J334502 =  " & 0
                    sqlstr2 += ",J334503 =  " & 0
                    sqlstr2 += ",J334504 =  " & 0
                    sqlstr2 += ",J334505 =  " & 0
                    sqlstr2 += ",J334506 =  " & 0
                    sqlstr2 += ",J334507 =  " & 0
                    sqlstr2 += ",J364101 =  " & 0
                    sqlstr2 += ",J364102 =  " & 0
                    sqlstr2 += ",J364103 =  " & 0
                    sqlstr2 += ",J364104 =  " & 0
                    sqlstr2 += ",J364105 =  " & 0
                    sqlstr2 += ",J364106 =  " & 0
                    sqlstr2 += ",J364107 =  " & 0
                    sqlstr2 += ",J364501 =  " & 0
                    sqlstr2 += ",J364502 =  " & 0
                    sqlstr2 += ",J364503 =  " & 0
                    sqlstr2 += ",J364504 =  " & 0
                    sqlstr2 += ",J364505 =  " & 0
                    sqlstr2 += ",J364506 =  " & 0
                    sqlstr2 += ",J364507 =  " & 0
                    ' The J4 half mirrors the J3 half: the J400 groups and J4040 get an empty
                    ' string, and J4041 onward get 0, so the two halves end up in the same cleared
                    ' state.
                    sqlstr2 += ",J400101 =  ''"
                    sqlstr2 += ",J400102 =  ''"
                    sqlstr2 += ",J400103 =  ''"
                    sqlstr2 += ",J400104 =  ''"
                    sqlstr2 += ",J400105 =  ''"
                    sqlstr2 += ",J400106 =  ''"
                    sqlstr2 += ",J400107 =  ''"
                    sqlstr2 += ",J400201 =  ''"
                    sqlstr2 += ",J400202 =  ''"
                    sqlstr2 += ",J400203 =  ''"
                    sqlstr2 += ",J400204 =  ''"
                    sqlstr2 += ",J400205 =  ''"
                    sqlstr2 += ",J400206 =  ''"
                    sqlstr2 += ",J400207 =  ''"
                    sqlstr2 += ",J400301 =  ''"
                    sqlstr2 += ",J400302 =  ''"
                    sqlstr2 += ",J400303 =  ''"
                    sqlstr2 += ",J400304 =  ''"
                    sqlstr2 += ",J400305 =  ''"
                    sqlstr2 += ",J400306 =  ''"
                    sqlstr2 += ",J400307 =  ''"
                    sqlstr2 += ",J400401 =  ''"
                    sqlstr2 += ",J400402 =  ''"
                    sqlstr2 += ",J400403 =  ''"
                    sqlstr2 += ",J400404 =  ''"
                    sqlstr2 += ",J400405 =  ''"
                    sqlstr2 += ",J400406 =  ''"
                    sqlstr2 += ",J400407 =  ''"
                    ' J4040 matches J3040 and is the last J4 block reset to an empty string.
                    sqlstr2 += ",J404001 =  ''"
                    sqlstr2 += ",J404002 =  ''"
                    sqlstr2 += ",J404003 =  ''"
                    sqlstr2 += ",J404004 =  ''"
                    sqlstr2 += ",J404005 =  ''"
                    sqlstr2 += ",J404006 =  ''"
                    sqlstr2 += ",J404007 =  ''"
                    ' The J4 count groups are reset to 0 like their J3 counterparts; the J434 and
                    ' J464 blocks below finish the 49 count columns of this half.
                    sqlstr2 += ",J404101 =  " & 0
                    sqlstr2 += ",J404102 =  " & 0
                    sqlstr2 += ",J404103 =  " & 0
                    sqlstr2 += ",J404104 =  " & 0
                    sqlstr2 += ",J404105 =  " & 0
                    sqlstr2 += ",J404106 =  " & 0
                    sqlstr2 += ",J404107 =  " & 0
                    sqlstr2 += ",J404401 =  " & 0
                    sqlstr2 += ",J404402 =  " & 0
                    sqlstr2 += ",J404403 =  " & 0
                    sqlstr2 += ",J404404 =  " & 0
                    sqlstr2 += ",J404405 =  " & 0
                    sqlstr2 += ",J404406 =  " & 0
                    sqlstr2 += ",J404407 =  " & 0
                    sqlstr2 += ",J404501 =  " & 0
                    sqlstr2 += ",J404502 =  " & 0
                    sqlstr2 += ",J404503 =  " & 0
                    sqlstr2 += ",J404504 =  " & 0
                    sqlstr2 += ",J404505 =  " & 0
                    sqlstr2 += ",J404506 =  " & 0
                    sqlstr2 += ",J404507 =  " & 0
                    sqlstr2 += ",J434101 =  " & 0
                    sqlstr2 += ",J434102 =  " & 0
                    sqlstr2 += ",J434103 =  " & 0
                    sqlstr2 += ",J434104 =  " & 0
                    sqlstr2 += ",J434105 =  " & 0
                    sqlstr2 += ",J434106 =  " & 0
                    sqlstr2 += ",J434107 =  " & 0
                    sqlstr2 += ",J434501 =  " & 0
                    sqlstr2 += ",J434502 =  " & 0
                    sqlstr2 += ",J434503 =  " & 0
                    sqlstr2 += ",J434504 =  " & 0
                    sqlstr2 += ",J434505 =  " & 0
                    sqlstr2 += ",J434506 =  " & 0
                    sqlstr2 += ",J434507 =  " & 0
                    sqlstr2 += ",J464101 =  " & 0
                    sqlstr2 += ",J464102 =  " & 0
                    sqlstr2 += ",J464103 =  " & 0
                    sqlstr2 += ",J464104 =  " & 0
                    sqlstr2 += ",J464105 =  " & 0
                    sqlstr2 += ",J464106 =  " & 0
                    sqlstr2 += ",J464107 =  " & 0
                    sqlstr2 += ",J464501 =  " & 0
                    sqlstr2 += ",J464502 =  " & 0
                    sqlstr2 += ",J464503 =  " & 0
                    sqlstr2 += ",J464504 =  " & 0
                    sqlstr2 += ",J464505 =  " & 0
                    sqlstr2 += ",J464506 =  " & 0
                    sqlstr2 += ",J464507 =  " & 0
                    ' The row is matched on PKSEQ alone, using the value read from the current
                    ' row, so each statement touches the row it was read from; the semicolon ends
                    ' the statement.
                    sqlstr2 += " where PKSEQ = " & WW更("tb1_PKSEQ") & ";"

                    ' The UPDATE runs while the reader still sits on this row. Nothing in this
                    ' method undoes rows cleared earlier, so if a later UPDATE fails, the earlier
                    ' rows stay cleared and the later ones stay untouched.
                    db.ExecuteSql(sqlstr2)
                End While
            End If

            ' This point is reached only after every picked row has had its UPDATE executed, or
            ' when no row matched.
            J060112更CL2 = True

        Catch ex As Exception
            ' The method name goes in front of the message and the original exception is kept as
            ' the inner exception, so a caller can see which clearing step failed without losing
            ' the database error.
            Throw New Exception("J060112更CL2 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure; the Nothing check covers the case where
            ' ExecuteSql2 threw before a reader was assigned.
            If WW更 IsNot Nothing Then WW更.Dispose()
        End Try

    End Function


End Class
