' Clears and zeroes most detail columns of selected rows in table JISY07032, while leaving their
' key columns and a few value groups as they were. A SELECT first picks rows by NENDO, TCD, an HCD
' range and DIV = 01, using shared values set outside this method and the gikbn1 argument to
' choose which HCD values qualify. For each row read, an UPDATE keyed by PKSEQ is built and run at
' once through the same db object, while the SELECT's reader is still open. The method returns
' True once the loop ends, or wraps any error in a new exception tagged with the method name.
Imports System.Data.Odbc
Partial Public Class ClsKousin
    ''' <summary>
    ''' 特別問診票読み込みデータの更新CL2
    ''' </summary>
    Public Function J06032更CL2(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it; it stays Nothing if
        ' ExecuteSql2 throws, which is why the Finally checks for Nothing first.
        Dim readerA As OdbcDataReader = Nothing
        ' A Boolean set to Nothing starts as False and becomes True only after every selected row
        ' is updated; failures are rethrown rather than returned, so a caller sees either True or
        ' an exception.
        Dim rtn As Boolean = Nothing

        ' Holds the SELECT first, then is overwritten with each row's UPDATE; this is only safe
        ' because the SELECT has already run by the time the loop reuses the variable.
        Dim Sql As String

        ' Reads PKSEQ to key each update, the key columns that are written back, and every
        ' seven-column group (suffixes 01 to 07) of the J3 and J4 ranges, each aliased with a tb1_
        ' prefix that the reader lookups below must match exactly.
        Sql = "select "
        Sql += " tb1.PKSEQ as tb1_PKSEQ"
        Sql += ",tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TUKI as tb1_TUKI"
        Sql += ",tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.DIV as tb1_DIV"
        Sql += ",tb1.CHKKEY as tb1_CHKKEY"
        '予備(0)   
        Sql += ",tb1.J300101 as tb1_J300101"
        Sql += ",tb1.J300102 as tb1_J300102"
        Sql += ",tb1.J300103 as tb1_J300103"
        Sql += ",tb1.J300104 as tb1_J300104"
        Sql += ",tb1.J300105 as tb1_J300105"
        Sql += ",tb1.J300106 as tb1_J300106"
        Sql += ",tb1.J300107 as tb1_J300107"
        '利用券使用枚数(TUMI_CHK_KBN=2　検診内容)   (1)
        Sql += ",tb1.J300201 as tb1_J300201"
        Sql += ",tb1.J300202 as tb1_J300202"
        Sql += ",tb1.J300203 as tb1_J300203"
        Sql += ",tb1.J300204 as tb1_J300204"
        Sql += ",tb1.J300205 as tb1_J300205"
        Sql += ",tb1.J300206 as tb1_J300206"
        Sql += ",tb1.J300207 as tb1_J300207"
        '残数(TUMI_CHK_KBN=2　検診内容)   (2)
        Sql += ",tb1.J300301 as tb1_J300301"
        Sql += ",tb1.J300302 as tb1_J300302"
        Sql += ",tb1.J300303 as tb1_J300303"
        Sql += ",tb1.J300304 as tb1_J300304"
        Sql += ",tb1.J300305 as tb1_J300305"
        Sql += ",tb1.J300306 as tb1_J300306"
        Sql += ",tb1.J300307 as tb1_J300307"
        '残数OR発行枚数(TUMI_CHK_KBN=2　検診内容)   (3)
        Sql += ",tb1.J300401 as tb1_J300401"
        Sql += ",tb1.J300402 as tb1_J300402"
        Sql += ",tb1.J300403 as tb1_J300403"
        Sql += ",tb1.J300404 as tb1_J300404"
        Sql += ",tb1.J300405 as tb1_J300405"
        Sql += ",tb1.J300406 as tb1_J300406"
        Sql += ",tb1.J300407 as tb1_J300407"
        '利用券使用枚数計(TUMI_CHK_KBN=2　検診内容)   (4)
        Sql += ",tb1.J304001 as tb1_J304001"
        Sql += ",tb1.J304002 as tb1_J304002"
        Sql += ",tb1.J304003 as tb1_J304003"
        Sql += ",tb1.J304004 as tb1_J304004"
        Sql += ",tb1.J304005 as tb1_J304005"
        Sql += ",tb1.J304006 as tb1_J304006"
        Sql += ",tb1.J304007 as tb1_J304007"
        '利用券金額(TUMI_CHK_KBN=2　検診内容)   (5)
        Sql += ",tb1.J304101 as tb1_J304101"
        Sql += ",tb1.J304102 as tb1_J304102"
        Sql += ",tb1.J304103 as tb1_J304103"
        Sql += ",tb1.J304104 as tb1_J304104"
        Sql += ",tb1.J304105 as tb1_J304105"
        Sql += ",tb1.J304106 as tb1_J304106"
        Sql += ",tb1.J304107 as tb1_J304107"
        '残額(TUMI_CHK_KBN=2　検診内容)   (6)
        Sql += ",tb1.J304201 as tb1_J304201"
        Sql += ",tb1.J304202 as tb1_J304202"
        Sql += ",tb1.J304203 as tb1_J304203"
        Sql += ",tb1.J304204 as tb1_J304204"
        Sql += ",tb1.J304205 as tb1_J304205"
        Sql += ",tb1.J304206 as tb1_J304206"
        Sql += ",tb1.J304207 as tb1_J304207"
        '利用券使用枚数(TUMI_CHK_KBN=3　乳児歯科健診の検診内容)   (7)
        Sql += ",tb1.J304701 as tb1_J304701"
        Sql += ",tb1.J304702 as tb1_J304702"
        Sql += ",tb1.J304703 as tb1_J304703"
        Sql += ",tb1.J304704 as tb1_J304704"
        Sql += ",tb1.J304705 as tb1_J304705"
        Sql += ",tb1.J304706 as tb1_J304706"
        Sql += ",tb1.J304707 as tb1_J304707"
        '残数(TUMI_CHK_KBN=3　乳児歯科健診の検診内容)   (8)
        Sql += ",tb1.J304801 as tb1_J304801"
        Sql += ",tb1.J304802 as tb1_J304802"
        Sql += ",tb1.J304803 as tb1_J304803"
        Sql += ",tb1.J304804 as tb1_J304804"
        Sql += ",tb1.J304805 as tb1_J304805"
        Sql += ",tb1.J304806 as tb1_J304806"
        Sql += ",tb1.J304807 as tb1_J304807"
        '残額(TUMI_CHK_KBN=0　口腔の状態)   (4)
        Sql += ",tb1.J304401 as tb1_J304401"
        Sql += ",tb1.J304402 as tb1_J304402"
        Sql += ",tb1.J304403 as tb1_J304403"
        Sql += ",tb1.J304404 as tb1_J304404"
        Sql += ",tb1.J304405 as tb1_J304405"
        Sql += ",tb1.J304406 as tb1_J304406"
        Sql += ",tb1.J304407 as tb1_J304407"
        '残数(TUMI_CHK_KBN=0　口腔の状態)   (5)
        Sql += ",tb1.J304501 as tb1_J304501"
        Sql += ",tb1.J304502 as tb1_J304502"
        Sql += ",tb1.J304503 as tb1_J304503"
        Sql += ",tb1.J304504 as tb1_J304504"
        Sql += ",tb1.J304505 as tb1_J304505"
        Sql += ",tb1.J304506 as tb1_J304506"
        Sql += ",tb1.J304507 as tb1_J304507"
        '予約(43)   
        Sql += ",tb1.J400101 as tb1_J400101"
        Sql += ",tb1.J400102 as tb1_J400102"
        Sql += ",tb1.J400103 as tb1_J400103"
        Sql += ",tb1.J400104 as tb1_J400104"
        Sql += ",tb1.J400105 as tb1_J400105"
        Sql += ",tb1.J400106 as tb1_J400106"
        Sql += ",tb1.J400107 as tb1_J400107"
        '利用券使用枚数(TUMI_CHK_KBN=2　検診内容)   (1)
        Sql += ",tb1.J400201 as tb1_J400201"
        Sql += ",tb1.J400202 as tb1_J400202"
        Sql += ",tb1.J400203 as tb1_J400203"
        Sql += ",tb1.J400204 as tb1_J400204"
        Sql += ",tb1.J400205 as tb1_J400205"
        Sql += ",tb1.J400206 as tb1_J400206"
        Sql += ",tb1.J400207 as tb1_J400207"
        '残数(TUMI_CHK_KBN=2　検診内容)   (2)
        Sql += ",tb1.J400301 as tb1_J400301"
        Sql += ",tb1.J400302 as tb1_J400302"
        Sql += ",tb1.J400303 as tb1_J400303"
        Sql += ",tb1.J400304 as tb1_J400304"
        Sql += ",tb1.J400305 as tb1_J400305"
        Sql += ",tb1.J400306 as tb1_J400306"
        Sql += ",tb1.J400307 as tb1_J400307"
        '残数OR発行枚数(TUMI_CHK_KBN=2　検診内容)   (3)
        Sql += ",tb1.J400401 as tb1_J400401"
        Sql += ",tb1.J400402 as tb1_J400402"
        Sql += ",tb1.J400403 as tb1_J400403"
        Sql += ",tb1.J400404 as tb1_J400404"
        Sql += ",tb1.J400405 as tb1_J400405"
        Sql += ",tb1.J400406 as tb1_J400406"
        Sql += ",tb1.J400407 as tb1_J400407"
        '利用券使用枚数計(TUMI_CHK_KBN=2　検診内容)   (4)
        Sql += ",tb1.J404001 as tb1_J404001"
        Sql += ",tb1.J404002 as tb1_J404002"
        Sql += ",tb1.J404003 as tb1_J404003"
        Sql += ",tb1.J404004 as tb1_J404004"
        Sql += ",tb1.J404005 as tb1_J404005"
        Sql += ",tb1.J404006 as tb1_J404006"
        Sql += ",tb1.J404007 as tb1_J404007"
        '利用券金額(TUMI_CHK_KBN=2　検診内容)   (5)
        Sql += ",tb1.J404101 as tb1_J404101"
        Sql += ",tb1.J404102 as tb1_J404102"
        Sql += ",tb1.J404103 as tb1_J404103"
        Sql += ",tb1.J404104 as tb1_J404104"
        Sql += ",tb1.J404105 as tb1_J404105"
        Sql += ",tb1.J404106 as tb1_J404106"
        Sql += ",tb1.J404107 as tb1_J404107"
        '残額(TUMI_CHK_KBN=2　検診内容)   (6)
        Sql += ",tb1.J404201 as tb1_J404201"
        Sql += ",tb1.J404202 as tb1_J404202"
        Sql += ",tb1.J404203 as tb1_J404203"
        Sql += ",tb1.J404204 as tb1_J404204"
        Sql += ",tb1.J404205 as tb1_J404205"
        Sql += ",tb1.J404206 as tb1_J404206"
        Sql += ",tb1.J404207 as tb1_J404207"
        '利用券使用枚数(TUMI_CHK_KBN=3　乳児歯科健診の検診内容)   (7)
        Sql += ",tb1.J404701 as tb1_J404701"
        Sql += ",tb1.J404702 as tb1_J404702"
        Sql += ",tb1.J404703 as tb1_J404703"
        Sql += ",tb1.J404704 as tb1_J404704"
        Sql += ",tb1.J404705 as tb1_J404705"
        Sql += ",tb1.J404706 as tb1_J404706"
        Sql += ",tb1.J404707 as tb1_J404707"
        '残数(TUMI_CHK_KBN=3　乳児歯科健診の検診内容)   (8)
        Sql += ",tb1.J404801 as tb1_J404801"
        Sql += ",tb1.J404802 as tb1_J404802"
        Sql += ",tb1.J404803 as tb1_J404803"
        Sql += ",tb1.J404804 as tb1_J404804"
        Sql += ",tb1.J404805 as tb1_J404805"
        Sql += ",tb1.J404806 as tb1_J404806"
        Sql += ",tb1.J404807 as tb1_J404807"
        '残額(TUMI_CHK_KBN=0　口腔の状態)   (4)
        Sql += ",tb1.J404401 as tb1_J404401"
        Sql += ",tb1.J404402 as tb1_J404402"
        Sql += ",tb1.J404403 as tb1_J404403"
        Sql += ",tb1.J404404 as tb1_J404404"
        Sql += ",tb1.J404405 as tb1_J404405"
        Sql += ",tb1.J404406 as tb1_J404406"
        Sql += ",tb1.J404407 as tb1_J404407"
        '残数(TUMI_CHK_KBN=0　口腔の状態)   (5)
        Sql += ",tb1.J404501 as tb1_J404501"
        Sql += ",tb1.J404502 as tb1_J404502"
        Sql += ",tb1.J404503 as tb1_J404503"
        Sql += ",tb1.J404504 as tb1_J404504"
        Sql += ",tb1.J404505 as tb1_J404505"
        Sql += ",tb1.J404506 as tb1_J404506"
        Sql += ",tb1.J404507 as tb1_J404507"
        ' Rows must match all of the following conditions; only the insurer condition has two
        ' alternatives.
        Sql += " from JISY07032 as tb1"
        ' NENDO is compared as a quoted string literal, while TCD and HCD below are inserted as
        ' bare numbers, so those shared values must convert to plain numeric text.
        Sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Sql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With gikbn1 = 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualify. For example, with
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 310, only HCD 310 is selected.
        Sql += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        Sql += " and   " & gikbn1.ToString & " = 0)" '国保組合以外
        ' With gikbn1 = 1, every row qualifies whose own TCD/HCD pair has SEL = 1 in 保険者マスタ. A
        ' pair with no master row gives NULL, which never equals 1, so that row is left out. Any
        ' other gikbn1 value makes both alternatives false, and nothing is selected.
        Sql += " or ( (select SEL from 保険者マスタ where " '健保組合
        Sql += " TCD = tb1.TCD "
        Sql += " and  HCD = tb1.HCD"
        Sql += ")  = 1 "
        Sql += " and   " & gikbn1.ToString & "= 1)) "
        ' This sits outside the OR parentheses, so it limits both alternatives. For example, HCD
        ' 888 is never selected, even when its master SEL is 1.
        Sql += " and  tb1.HCD between 300 and 887 "
        ' The bare literal 01 is the number 1, so this matches rows whose DIV is 1.
        Sql += " and  tb1.DIV = 01 "
        Try
            'SQL文実行
            With db
                ' ExecuteSql2 returns the reader used below; HasRows is called on it directly, so
                ' the method relies on a non-null result.
                readerA = .ExecuteSql2(Sql)
            End With

            ' An empty result skips the loop, issues no updates and still returns True.
            If readerA.HasRows() Then
                ' Each row read produces one UPDATE, run immediately. This method opens no
                ' transaction around the loop, so rows updated before a failing one are not undone
                ' here.
                While readerA.Read()
                    ' The key columns are set to the values just read, so they stay unchanged.
                    ' String values have each single quote doubled: a CHKKEY of A'B is written as
                    ' 'A''B', which keeps the quote inside the literal.
                    Sql = "UPDATE JISY07032 SET "
                    Sql += " NENDO =  '" & Replace(readerA("tb1_NENDO").ToString(), "'", "''") & "'"
                    ' TCD, HCD and DIV are written unquoted, so each must be a non-null number. A
                    ' DBNull would leave nothing after "=" and the statement would fail to parse.
                    Sql += ",TCD =  " & readerA("tb1_TCD")
                    Sql += ",HCD =  " & readerA("tb1_HCD")
                    Sql += ",DIV =  " & readerA("tb1_DIV")
                    Sql += ",CHKKEY =  '" & Replace(readerA("tb1_CHKKEY").ToString(), "'", "''") & "'"
                    '予備(0)   
                    Sql += ",J300101 =  ''"
                    Sql += ",J300102 =  ''"
                    Sql += ",J300103 =  ''"
                    Sql += ",J300104 =  ''"
                    Sql += ",J300105 =  ''"
                    Sql += ",J300106 =  ''"
                    Sql += ",J300107 =  ''"
                    '利用券使用枚数(TUMI_CHK_KBN=2　検診内容)   (1)
                    Sql += ",J300201 =  ''"
                    Sql += ",J300202 =  ''"
                    Sql += ",J300203 =  ''"
                    Sql += ",J300204 =  ''"
                    Sql += ",J300205 =  ''"
                    Sql += ",J300206 =  ''"
                    Sql += ",J300207 =  ''"
                    '残数(TUMI_CHK_KBN=2　検診内容)   (2)
                    Sql += ",J300301 =  ''"
                    Sql += ",J300302 =  ''"
                    Sql += ",J300303 =  ''"
                    Sql += ",J300304 =  ''"
                    Sql += ",J300305 =  ''"
                    Sql += ",J300306 =  ''"
                    Sql += ",J300307 =  ''"
                    '残数OR発行枚数(TUMI_CHK_KBN=2　検診内容)   (3)
                    Sql += ",J300401 =  ''"
                    Sql += ",J300402 =  ''"
                    Sql += ",J300403 =  ''"
                    Sql += ",J300404 =  ''"
                    Sql += ",J300405 =  ''"
                    Sql += ",J300406 =  ''"
                    Sql += ",J300407 =  ''"
                    '利用券使用枚数計(TUMI_CHK_KBN=2　検診内容)   (4)
                    Sql += ",J304001 =  ''"
                    Sql += ",J304002 =  ''"
                    Sql += ",J304003 =  ''"
                    Sql += ",J304004 =  ''"
                    Sql += ",J304005 =  ''"
                    Sql += ",J304006 =  ''"
                    Sql += ",J304007 =  ''"
                    '利用券金額(TUMI_CHK_KBN=2　検診内容)   (5)
                    Sql += ",J304101 =  " & 0
                    Sql += ",J304102 =  " & 0
                    Sql += ",J304103 =  " & 0
                    Sql += ",J304104 =  " & 0
                    Sql += ",J304105 =  " & 0
                    Sql += ",J304106 =  " & 0
                    Sql += ",J304107 =  " & 0
                    '残額(TUMI_CHK_KBN=2　検診内容)   (6)
                    Sql += ",J304201 =  " & readerA("tb1_J304201")
                    Sql += ",J304202 =  " & readerA("tb1_J304202")
                    Sql += ",J304203 =  " & readerA("tb1_J304203")
                    Sql += ",J304204 =  " & readerA("tb1_J304204")
                    Sql += ",J304205 =  " & readerA("tb1_J304205")
                    Sql += ",J304206 =  " & readerA("tb1_J304206")
                    Sql += ",J304207 =  " & readerA("tb1_J304207")
                    '利用券使用枚数(TUMI_CHK_KBN=3　乳児歯科健診の検診内容)   (7)
                    Sql += ",J304701 =  " & readerA("tb1_J304701")
                    Sql += ",J304702 =  " & readerA("tb1_J304702")
                    Sql += ",J304703 =  " & readerA("tb1_J304703")
                    Sql += ",J304704 =  " & readerA("tb1_J304704")
                    Sql += ",J304705 =  " & readerA("tb1_J304705")
                    Sql += ",J304706 =  " & readerA("tb1_J304706")
                    Sql += ",J304707 =  " & readerA("tb1_J304707")
                    '残数(TUMI_CHK_KBN=3　乳児歯科健診の検診内容)   (8)
                    Sql += ",J304801 =  " & readerA("tb1_J304801")
                    Sql += ",J304802 =  " & readerA("tb1_J304802")
                    Sql += ",J304803 =  " & readerA("tb1_J304803")
                    Sql += ",J304804 =  " & readerA("tb1_J304804")
                    Sql += ",J304805 =  " & readerA("tb1_J304805")
                    Sql += ",J304806 =  " & readerA("tb1_J304806")
                    Sql += ",J304807 =  " & readerA("tb1_J304807")
                    '残額(TUMI_CHK_KBN=0　口腔の状態)   (4)
                    Sql += ",J304401 =  " & 0
                    Sql += ",J304402 =  " & 0
                    Sql += ",J304403 =  " & 0
                    Sql += ",J304404 =  " & 0
                    Sql += ",J304405 =  " & 0
                    Sql += ",J304406 =  " & 0
                    Sql += ",J304407 =  " & 0
                    '残数(TUMI_CHK_KBN=0　口腔の状態)   (5)
                    Sql += ",J304501 =  " & 0
                    Sql += ",J304502 =  " & 0
                    Sql += ",J304503 =  " & 0
                    Sql += ",J304504 =  " & 0
                    Sql += ",J304505 =  " & 0
                    Sql += ",J304506 =  " & 0
                    Sql += ",J304507 =  " & 0
                    '予約(43)   
                    Sql += ",J400101 =  ''"
                    Sql += ",J400102 =  ''"
                    Sql += ",J400103 =  ''"
                    Sql += ",J400104 =  ''"
                    Sql += ",J400105 =  ''"
                    Sql += ",J400106 =  ''"
                    Sql += ",J400107 =  ''"
                    '利用券使用枚数(TUMI_CHK_KBN=2　検診内容)   (1)
                    Sql += ",J400201 =  ''"
                    Sql += ",J400202 =  ''"
                    Sql += ",J400203 =  ''"
                    Sql += ",J400204 =  ''"
                    Sql += ",J400205 =  ''"
                    Sql += ",J400206 =  ''"
                    Sql += ",J400207 =  ''"
                    '残数(TUMI_CHK_KBN=4　肺がん検診の検診内容)   (2)
                    Sql += ",J400301 =  ''"
                    Sql += ",J400302 =  ''"
                    Sql += ",J400303 =  ''"
                    Sql += ",J400304 =  ''"
                    Sql += ",J400305 =  ''"
                    Sql += ",J400306 =  ''"
                    Sql += ",J400307 =  ''"
                    '残数OR発行枚数(TUMI_CHK_KBN=5　肝炎ウイルス検診の検診内容)   (3)
                    Sql += ",J400401 =  ''"
                    Sql += ",J400402 =  ''"
                    Sql += ",J400403 =  ''"
                    Sql += ",J400404 =  ''"
                    Sql += ",J400405 =  ''"
                    Sql += ",J400406 =  ''"
                    Sql += ",J400407 =  ''"
                    '利用券使用枚数計(TUMI_CHK_KBN=6　肝炎ウイルス検診(再掲)　検診内容)   (4)
                    Sql += ",J404001 =  ''"
                    Sql += ",J404002 =  ''"
                    Sql += ",J404003 =  ''"
                    Sql += ",J404004 =  ''"
                    Sql += ",J404005 =  ''"
                    Sql += ",J404006 =  ''"
                    Sql += ",J404007 =  ''"
                    '利用券金額(TUMI_CHK_KBN=4　肺がん検診の検診内容)   (5)
                    Sql += ",J404101 =  " & 0
                    Sql += ",J404102 =  " & 0
                    Sql += ",J404103 =  " & 0
                    Sql += ",J404104 =  " & 0
                    Sql += ",J404105 =  " & 0
                    Sql += ",J404106 =  " & 0
                    Sql += ",J404107 =  " & 0
                    '残額(TUMI_CHK_KBN=4　肺がん検診の検診内容)   (6)
                    Sql += ",J404201 =  " & readerA("tb1_J404201")
                    Sql += ",J404202 =  " & readerA("tb1_J404202")
                    Sql += ",J404203 =  " & readerA("tb1_J404203")
                    Sql += ",J404204 =  " & readerA("tb1_J404204")
                    Sql += ",J404205 =  " & readerA("tb1_J404205")
                    Sql += ",J404206 =  " & readerA("tb1_J404206")
                    Sql += ",J404207 =  " & readerA("tb1_J404207")
                    '利用券使用枚数(TUMI_CHK_KBN=7　結果の通知または結果に関する説明　検診内容)   (7)
                    Sql += ",J404701 =  " & readerA("tb1_J404701")
                    Sql += ",J404702 =  " & readerA("tb1_J404702")
                    Sql += ",J404703 =  " & readerA("tb1_J404703")
                    Sql += ",J404704 =  " & readerA("tb1_J404704")
                    Sql += ",J404705 =  " & readerA("tb1_J404705")
                    Sql += ",J404706 =  " & readerA("tb1_J404706")
                    Sql += ",J404707 =  " & readerA("tb1_J404707")
                    '残数(TUMI_CHK_KBN=7　結果の通知または結果に関する説明　検診内容)   (8)
                    Sql += ",J404801 =  " & readerA("tb1_J404801")
                    Sql += ",J404802 =  " & readerA("tb1_J404802")
                    Sql += ",J404803 =  " & readerA("tb1_J404803")
                    Sql += ",J404804 =  " & readerA("tb1_J404804")
                    Sql += ",J404805 =  " & readerA("tb1_J404805")
                    Sql += ",J404806 =  " & readerA("tb1_J404806")
                    Sql += ",J404807 =  " & readerA("tb1_J404807")
                    '残額(TUMI_CHK_KBN=0　口腔の状態)   (4)
                    Sql += ",J404401 =  " & 0
                    Sql += ",J404402 =  " & 0
                    Sql += ",J404403 =  " & 0
                    Sql += ",J404404 =  " & 0
                    Sql += ",J404405 =  " & 0
                    Sql += ",J404406 =  " & 0
                    Sql += ",J404407 =  " & 0
                    '残数(TUMI_CHK_KBN=0　口腔の状態)   (5)
                    Sql += ",J404501 =  " & 0
                    Sql += ",J404502 =  " & 0
                    Sql += ",J404503 =  " & 0
                    Sql += ",J404504 =  " & 0
                    Sql += ",J404505 =  " & 0
                    Sql += ",J404506 =  " & 0
                    Sql += ",J404507 =  " & 0
                    ' PKSEQ from the same reader row limits each UPDATE to the row whose values
                    ' were just read.
                    Sql += " where PKSEQ = " & readerA("tb1_PKSEQ") & ";"

                    'SQL文実行
                    With db
                        ' Runs while readerA is still open on the SELECT, so db must accept a
                        ' second command on its connection during an active read.
                        .ExecuteSql(Sql)
                    End With
                End While
            End If

            ' Reached after the loop finishes, or directly when no rows were found.
            rtn = True

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException. Because the error is rethrown, rtn is never returned as False.
            Throw New Exception("J06032更CL2 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both success and failure. The check skips disposal when
            ' ExecuteSql2 threw before assigning it.
            If readerA IsNot Nothing Then readerA.Dispose()
        End Try
        ' rtn is always True when this line is reached, because every failure leaves the method
        ' through the Throw.
        Return rtn
    End Function

End Class
