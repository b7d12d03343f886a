' Exports yearly report rows from JISY12 into a fixed-width Shift-JIS text file, writing two
' 1024-character records for each selected row. DJOY1100 builds the selection SQL from a year
' range, a prefecture number and an optional insurer number, and reads the rows through
' dbj.ExecuteSql2. For each row it looks up a former insurer number and DIV in 保険者マスタ through
' Refer and Refer2. It shares two counters with the rest of the class: OUTCNT is reset and counts
' the rows this call writes, and JISCNT accumulates those counts when the file is kept. A call
' that writes no row leaves no file at gPATH.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds go into the SQL as quoted text. The prefecture and insurer numbers pass
    ''' through Val and are embedded as bare numbers. gPATH is the output file, which is created or
    ''' overwritten. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means every insurer of the prefecture.
    ''' </summary>
    Public Function DJOY1100(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim MySQL As String = ""
        ' OutDATA is rebuilt for each row and holds both records of that row before they are
        ' written together.
        Dim OutDATA As String = ""
        ' The select list pulls every J column either record uses. The loop reads each value back
        ' through its tb1_ alias, so a renamed alias must also be renamed where rs(...) reads it.
        MySQL = "select "
        MySQL += " tb1.NENDO as tb1_NENDO"
        MySQL += ",tb1.TCD as tb1_TCD"
        MySQL += ",tb1.HCD as tb1_HCD"
        MySQL += ",tb1.J0011 as tb1_J0011"
        MySQL += ",tb1.J0012 as tb1_J0012"
        MySQL += ",tb1.J0013 as tb1_J0013"
        MySQL += ",tb1.J0021 as tb1_J0021"
        MySQL += ",tb1.J0023 as tb1_J0023"
        MySQL += ",tb1.J0031 as tb1_J0031"
        MySQL += ",tb1.J0032 as tb1_J0032"
        MySQL += ",tb1.J0033 as tb1_J0033"
        MySQL += ",tb1.J0051 as tb1_J0051"
        MySQL += ",tb1.J0052 as tb1_J0052"
        MySQL += ",tb1.J0056 as tb1_J0056"
        MySQL += ",tb1.J0057 as tb1_J0057"
        MySQL += ",tb1.J0061 as tb1_J0061"
        MySQL += ",tb1.J0062 as tb1_J0062"
        MySQL += ",tb1.J0064 as tb1_J0064"
        MySQL += ",tb1.J0065 as tb1_J0065"
        MySQL += ",tb1.J0071 as tb1_J0071"
        MySQL += ",tb1.J0072 as tb1_J0072"
        MySQL += ",tb1.J0073 as tb1_J0073"
        MySQL += ",tb1.J0075 as tb1_J0075"
        MySQL += ",tb1.J0081 as tb1_J0081"
        MySQL += ",tb1.J0082 as tb1_J0082"
        MySQL += ",tb1.J0084 as tb1_J0084"
        MySQL += ",tb1.J0085 as tb1_J0085"
        MySQL += ",tb1.J0151 as tb1_J0151"
        MySQL += ",tb1.J0152 as tb1_J0152"
        MySQL += ",tb1.J0224 as tb1_J0224"
        MySQL += ",tb1.J0226 as tb1_J0226"
        MySQL += ",tb1.J0228 as tb1_J0228"
        MySQL += ",tb1.J0229 as tb1_J0229"
        MySQL += ",tb1.J0230 as tb1_J0230"
        MySQL += ",tb1.J0233 as tb1_J0233"
        MySQL += ",tb1.J0234 as tb1_J0234"
        MySQL += ",tb1.J0235 as tb1_J0235"
        MySQL += ",tb1.J0236 as tb1_J0236"
        MySQL += ",tb1.J0237 as tb1_J0237"
        MySQL += ",tb1.J0238 as tb1_J0238"
        MySQL += ",tb1.J0239 as tb1_J0239"
        MySQL += ",tb1.J0240 as tb1_J0240"
        MySQL += ",tb1.J0241 as tb1_J0241"
        MySQL += ",tb1.J0242 as tb1_J0242"
        MySQL += ",tb1.J0251 as tb1_J0251"
        MySQL += ",tb1.J0252 as tb1_J0252"
        MySQL += ",tb1.J0261 as tb1_J0261"
        MySQL += ",tb1.J0262 as tb1_J0262"
        MySQL += ",tb1.J0271 as tb1_J0271"
        MySQL += ",tb1.J0272 as tb1_J0272"
        MySQL += ",tb1.J0281 as tb1_J0281"
        MySQL += ",tb1.J0282 as tb1_J0282"
        MySQL += ",tb1.J0291 as tb1_J0291"
        MySQL += ",tb1.J0292 as tb1_J0292"
        MySQL += ",tb1.J0331 as tb1_J0331"
        MySQL += ",tb1.J0332 as tb1_J0332"
        MySQL += ",tb1.J0341 as tb1_J0341"
        MySQL += ",tb1.J0342 as tb1_J0342"
        MySQL += ",tb1.J0351 as tb1_J0351"
        MySQL += ",tb1.J0352 as tb1_J0352"
        MySQL += ",tb1.J0361 as tb1_J0361"
        MySQL += ",tb1.J0362 as tb1_J0362"
        MySQL += ",tb1.J0371 as tb1_J0371"
        MySQL += ",tb1.J0372 as tb1_J0372"
        MySQL += ",tb1.J0376 as tb1_J0376"
        MySQL += ",tb1.J0377 as tb1_J0377"
        MySQL += ",tb1.J0601 as tb1_J0601"
        MySQL += ",tb1.J0602 as tb1_J0602"
        MySQL += ",tb1.J0606 as tb1_J0606"
        MySQL += ",tb1.J0607 as tb1_J0607"
        MySQL += ",tb1.J0801 as tb1_J0801"
        MySQL += ",tb1.J0804 as tb1_J0804"
        MySQL += ",tb1.J0807 as tb1_J0807"
        MySQL += ",tb1.J0901 as tb1_J0901"
        MySQL += ",tb1.J0902 as tb1_J0902"
        MySQL += ",tb1.J0903 as tb1_J0903"
        MySQL += ",tb1.J0905 as tb1_J0905"
        MySQL += ",tb1.J0906 as tb1_J0906"
        MySQL += ",tb1.J0907 as tb1_J0907"
        MySQL += ",tb1.J0910 as tb1_J0910"
        MySQL += ",tb1.J0911 as tb1_J0911"
        MySQL += ",tb1.J0912 as tb1_J0912"
        MySQL += ",tb1.J0913 as tb1_J0913"
        MySQL += ",tb1.J0914 as tb1_J0914"
        MySQL += ",tb1.J0915 as tb1_J0915"
        MySQL += ",tb1.J0916 as tb1_J0916"
        MySQL += ",tb1.J0917 as tb1_J0917"
        MySQL += ",tb1.J0918 as tb1_J0918"
        MySQL += ",tb1.J0919 as tb1_J0919"
        MySQL += " from JISY12 as tb1 "
        ' The two branches add the same conditions, except that a non-empty insurer number also
        ' narrows the query to that one HCD. A change to any shared filter therefore has to be
        ' made in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL string
            ' literals. BETWEEN includes both ends, so equal start and end values select a single
            ' year.
            MySQL += (" where  tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'")    '追加2018/02/15
            ' Val reads only leading digits, so "13" gives 13 and an empty or non-numeric input
            ' gives 0, which matches no prefecture unless one is numbered 0.
            MySQL += ("   and   tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString())
            ' A row is kept only if its TCD/HCD pair exists in 保険者マスタ and the matching 報告マスタ row
            ' has J_FPD equal to 1. When 報告マスタ has no such row, the subquery yields NULL and the
            ' comparison drops the row.
            MySQL += " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            MySQL += " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Insurer codes 901 through 914 are excluded by name. Only rows whose DIV equals zero
            ' are read.
            MySQL += " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            MySQL += " and tb1.DIV = 00"
        Else
            MySQL += (" where  tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'")    '追加2018/02/15
            MySQL += ("   and   tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString())
            ' The insurer number goes through the same Val conversion, so "012" and "12" select
            ' the same HCD.
            MySQL += ("   and   tb1.HCD=" + Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString())
            MySQL += " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            MySQL += " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            MySQL += " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            MySQL += " and tb1.DIV = 00"
        End If
        ' Rows arrive ordered by prefecture, then insurer. Each row is written as soon as it is
        ' read, so the file keeps that order.
        MySQL += " ORDER BY TCD ASC , HCD ASC "

        ' The Catch rethrows, so the function ends either by throwing or with the True set at the
        ' end. False is therefore never returned to a caller.
        DJOY1100 = False
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift-JIS. Every character written is an ASCII digit, minus sign,
            ' space or line break, so each record occupies 1024 bytes plus the two-byte CRLF.
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset before the file is opened. This lets the Finally block tell whether
            ' this call wrote anything, even when opening the file or running the query throws.
            OUTCNT = 0
            ' Passing False for append truncates any existing file at gPATH.
            sw = New System.IO.StreamWriter(gPATH, False, sjis)
            ' The query runs after the file is created. If the query throws, the empty file is
            ' left with OUTCNT at 0, and the Finally block removes it.
            rs = dbj.ExecuteSql2(MySQL)
            ' With no rows nothing is written, OUTCNT stays 0, and the Finally block deletes the
            ' file just created.
            If rs.HasRows = True Then
                Do Until rs.Read = False
                    Dim wNENDO As Date = CDate(rs("tb1_NENDO"))
                    ' The report year field is the last two digits of the year parsed from NENDO,
                    ' always two characters.
                    Dim wHOUKOKU_NENDO As String = Date.Parse(rs("tb1_NENDO")).ToString("yy") '報告年度
                    ' The "00" format pads the prefecture to two digits, so 1 becomes "01". A
                    ' value of 100 or more would print three digits and widen the key.
                    Dim wTCD As String = Val(rs("tb1_TCD")).ToString("00")
                    ' Refer is asked for OLDHCD of this row's insurer, with the HCD and TCD values
                    ' spliced unquoted into the condition.
                    Dim wRHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))              '2020/02/07
                    ' A stored former number of "0" counts as none, and the row's own HCD is used
                    ' instead. For example, OLDHCD "0" with HCD 5 gives "005", while OLDHCD "123"
                    ' gives "123" whatever the HCD.
                    If (wRHCD = "0") Then
                        wRHCD = ""
                    End If '2020/02/07
                    Dim wHCD As String = If(wRHCD <> "", wRHCD, rs("tb1_HCD"))
                    Dim WHCD_NAME As String = Val(wHCD).ToString("000")

                    ' The creation date is today's date in yyMMdd form, six characters, read again
                    ' for every row.
                    Dim wCREATE_DATE As String = Date.Today.ToString("yyMMdd")

                    ' DIV is printed with the "0" format, which does not pad. It fills exactly one
                    ' character only while its value is a single digit.
                    Dim wDIV As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")

                    ''レコード区分 １レコード目
                    OutDATA = ""
                    ' These six values must format exactly like the wHOUKOKU_NENDO, wTCD,
                    ' WHCD_NAME and wDIV variables used for record 2; the date is wCREATE_DATE
                    ' itself. Together they make the 16-character key (2+2+3+2+6+1), and the 84
                    ' spaces bring the header to 100.
                    OutDATA += Date.Parse(rs("tb1_NENDO")).ToString("yy")                                                           '報告年度
                    OutDATA += Val(rs("tb1_TCD")).ToString("00")                                                                    '道府県コード
                    OutDATA += Val(wHCD).ToString("000")                                                                            '保険者番号
                    OutDATA += "01"                                                                                                 'レコード区分
                    OutDATA += wCREATE_DATE                                                                        '作成年月日
                    OutDATA += Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    OutDATA += Space(84)                                                                                            '予備項目（スペース：半角文字）
                    ' Each record 1 field is a sign ("0" for zero or positive, "-" for negative)
                    ' followed by the absolute value padded to 12 digits, so -1234 becomes
                    ' "-000000001234". Fields follow the output layout rather than column
                    ' numbering; for example, J0606 and J0607 come before J0602. There are 54
                    ' fields of 13 characters, so 100 + 702 + 222 spaces = 1024. The format rounds
                    ' any fraction to a whole number and never truncates, so an absolute value of
                    ' 13 or more digits widens the line.
                    OutDATA += If((rs("tb1_J0011") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000").ToString()   '医科包括払いの額10
                    OutDATA += If((rs("tb1_J0012") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000").ToString()   '医科包括払いの額20
                    OutDATA += If((rs("tb1_J0013") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000").ToString()   '医科包括払いの額22
                    OutDATA += If((rs("tb1_J0021") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0021"))).ToString("000000000000").ToString()   '医科品目ごとの額30
                    OutDATA += If((rs("tb1_J0023") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0023"))).ToString("000000000000").ToString()   '医科品目ごとの額32
                    OutDATA += If((rs("tb1_J0031") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0031"))).ToString("000000000000").ToString()   '医科包括払いの件数10
                    OutDATA += If((rs("tb1_J0032") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0032"))).ToString("000000000000").ToString()   '医科包括払いの件数20
                    OutDATA += If((rs("tb1_J0033") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0033"))).ToString("000000000000").ToString()   '医科品目ごとの件数10
                    OutDATA += If((rs("tb1_J0241") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0241"))).ToString("000000000000").ToString()   '歯科包括払いの額10
                    OutDATA += If((rs("tb1_J0242") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0242"))).ToString("000000000000").ToString()   '歯科包括払いの額20
                    OutDATA += If((rs("tb1_J0251") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0251"))).ToString("000000000000").ToString()   '歯科品目ごとの額10
                    OutDATA += If((rs("tb1_J0252") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0252"))).ToString("000000000000").ToString()   '歯科品目ごとの額20
                    OutDATA += If((rs("tb1_J0261") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0261"))).ToString("000000000000").ToString()   '歯科包括払いの件数10
                    OutDATA += If((rs("tb1_J0262") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0262"))).ToString("000000000000").ToString()   '歯科包括払いの件数20
                    OutDATA += If((rs("tb1_J0271") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0271"))).ToString("000000000000").ToString()   '歯科品目ごとの件数10
                    OutDATA += If((rs("tb1_J0272") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0272"))).ToString("000000000000").ToString()   '歯科品目ごとの件数20
                    OutDATA += If((rs("tb1_J0281") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0281"))).ToString("000000000000").ToString()   '食事療養（医科）の件数10
                    OutDATA += If((rs("tb1_J0282") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0282"))).ToString("000000000000").ToString()   '食事療養（医科）の件数20
                    OutDATA += If((rs("tb1_J0291") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0291"))).ToString("000000000000").ToString()   '食事療養（歯科）の件数10
                    OutDATA += If((rs("tb1_J0292") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0292"))).ToString("000000000000").ToString()   '食事療養（歯科）の件数20
                    OutDATA += If((rs("tb1_J0331") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0331"))).ToString("000000000000").ToString()   '一部負担金還付金の額10
                    OutDATA += If((rs("tb1_J0332") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0332"))).ToString("000000000000").ToString()   '一部負担金還付金の額20
                    OutDATA += If((rs("tb1_J0341") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0341"))).ToString("000000000000").ToString()   '一部負担金還付金の件数10
                    OutDATA += If((rs("tb1_J0342") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0342"))).ToString("000000000000").ToString()   '一部負担金還付金の件数20
                    OutDATA += If((rs("tb1_J0351") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0351"))).ToString("000000000000").ToString()   '訪問看護療養費の額10
                    OutDATA += If((rs("tb1_J0352") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0352"))).ToString("000000000000").ToString()   '訪問看護療養費の額20
                    OutDATA += If((rs("tb1_J0361") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0361"))).ToString("000000000000").ToString()   '訪問看護療養費の件数10
                    OutDATA += If((rs("tb1_J0362") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0362"))).ToString("000000000000").ToString()   '訪問看護療養費の件数20
                    OutDATA += If((rs("tb1_J0371") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0371"))).ToString("000000000000").ToString()   '訪問看護療養費の額10
                    OutDATA += If((rs("tb1_J0372") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0372"))).ToString("000000000000").ToString()   '訪問看護療養費の額20
                    OutDATA += If((rs("tb1_J0376") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0376"))).ToString("000000000000").ToString()   '訪問看護療養費の件数10
                    OutDATA += If((rs("tb1_J0377") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0377"))).ToString("000000000000").ToString()   '訪問看護療養費の件数20
                    OutDATA += If((rs("tb1_J0051") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0051"))).ToString("000000000000").ToString()   '調剤金額10
                    OutDATA += If((rs("tb1_J0052") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0052"))).ToString("000000000000").ToString()   '調剤金額20
                    OutDATA += If((rs("tb1_J0056") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0056"))).ToString("000000000000").ToString()   '調剤件数10
                    OutDATA += If((rs("tb1_J0057") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0057"))).ToString("000000000000").ToString()   '調剤件数20
                    OutDATA += If((rs("tb1_J0151") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0151"))).ToString("000000000000").ToString()   '入院食事療養件数（1食単位）10
                    OutDATA += If((rs("tb1_J0152") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0152"))).ToString("000000000000").ToString()   '入院食事療養件数（1食単位）20
                    OutDATA += If((rs("tb1_J0601") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0601"))).ToString("000000000000").ToString()   '療養費額（柔道整復）10
                    OutDATA += If((rs("tb1_J0606") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0606"))).ToString("000000000000").ToString()   '療養費額（施術）10
                    OutDATA += If((rs("tb1_J0607") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0607"))).ToString("000000000000").ToString()   '療養費額（施術）20
                    OutDATA += If((rs("tb1_J0602") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0602"))).ToString("000000000000").ToString()   '療養費額（柔道整復）20
                    OutDATA += If((rs("tb1_J0061") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0061"))).ToString("000000000000").ToString()   '療養費件数（柔道整復）10
                    OutDATA += If((rs("tb1_J0062") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0062"))).ToString("000000000000").ToString()   '療養費件数（柔道整復）20
                    OutDATA += If((rs("tb1_J0064") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0064"))).ToString("000000000000").ToString()   '療養費件数（施術）10
                    OutDATA += If((rs("tb1_J0065") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0065"))).ToString("000000000000").ToString()   '療養費件数（施術）20
                    OutDATA += If((rs("tb1_J0071") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0071"))).ToString("000000000000").ToString()   'はり・きゅう金額10
                    OutDATA += If((rs("tb1_J0072") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0072"))).ToString("000000000000").ToString()   'はり・きゅう金額20
                    OutDATA += If((rs("tb1_J0073") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0073"))).ToString("000000000000").ToString()   'マッサージ金額10
                    OutDATA += If((rs("tb1_J0075") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0075"))).ToString("000000000000").ToString()   'マッサージ金額20
                    OutDATA += If((rs("tb1_J0081") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0081"))).ToString("000000000000").ToString()   'はり・きゅう件数10
                    OutDATA += If((rs("tb1_J0082") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0082"))).ToString("000000000000").ToString()   'はり・きゅう件数20
                    OutDATA += If((rs("tb1_J0084") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0084"))).ToString("000000000000").ToString()   'マッサージ件数10
                    OutDATA += If((rs("tb1_J0085") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0085"))).ToString("000000000000").ToString()   'マッサージ件数20
                    OutDATA += Space(222)                                                                                           '予備項目（スペース：半角文字）
                    ' Each record ends with CRLF, so every row contributes exactly two lines to
                    ' the file.
                    OutDATA += vbCrLf

                    ''レコード区分 ２レコード目
                    OutDATA += wHOUKOKU_NENDO                                       '報告年度
                    ' Record 2 repeats the key values already computed for this row, differing
                    ' only in the "02" record type. Both lines of a row therefore share year,
                    ' prefecture, insurer, date and DIV.
                    OutDATA += wTCD                                                 '道府県コード
                    OutDATA += WHCD_NAME                                            '保険者番号
                    OutDATA += "02"                                                 'レコード区分
                    OutDATA += wCREATE_DATE                                         '作成年月日
                    OutDATA += wDIV
                    OutDATA += Space(84)                                                                                            '予備項目（スペース：半角文字）
                    ' Record 2 amounts are multiplied by 100000 before formatting, so five decimal
                    ' places become whole digits: 0.5 is written as "0000000050000" and -1.5 as
                    ' "-000000150000". Any further decimals are rounded away by the format. The
                    ' sign is taken from the unscaled value, which has the same sign. Sixteen such
                    ' fields take 208 characters after the 100-character key.
                    OutDATA += If((rs("tb1_J0224") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0224") * 100000)).ToString("000000000000").ToString()   '小計008036の額10
                    OutDATA += If((rs("tb1_J0229") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0229") * 100000)).ToString("000000000000").ToString()   '小計008039の額10
                    OutDATA += If((rs("tb1_J0230") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0230") * 100000)).ToString("000000000000").ToString()   '小計008039の額20
                    OutDATA += If((rs("tb1_J0233") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0233") * 100000)).ToString("000000000000").ToString()   '小計009036の額10
                    OutDATA += If((rs("tb1_J0234") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0234") * 100000)).ToString("000000000000").ToString()   '小計009036の額20
                    OutDATA += If((rs("tb1_J0235") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0235") * 100000)).ToString("000000000000").ToString()   '小計009039の額10
                    OutDATA += If((rs("tb1_J0236") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0236") * 100000)).ToString("000000000000").ToString()   '小計009039の額20
                    OutDATA += If((rs("tb1_J0237") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0237") * 100000)).ToString("000000000000").ToString()   '小計009046の額10
                    OutDATA += If((rs("tb1_J0238") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0238") * 100000)).ToString("000000000000").ToString()   '小計009046の額20
                    ' As in record 1, position follows the layout and not the column number. J0807
                    ' sits between J0238 and J0239, and J0226 and J0228 come after J0240.
                    OutDATA += If((rs("tb1_J0807") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0807") * 100000)).ToString("000000000000").ToString()   '小計045
                    OutDATA += If((rs("tb1_J0239") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0239") * 100000)).ToString("000000000000").ToString()   '小計009051の額10
                    OutDATA += If((rs("tb1_J0240") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0240") * 100000)).ToString("000000000000").ToString()   '小計009051の額20
                    OutDATA += If((rs("tb1_J0226") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0226") * 100000)).ToString("000000000000").ToString()   '小計008036の額10
                    OutDATA += If((rs("tb1_J0228") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0228") * 100000)).ToString("000000000000").ToString()   '小計008036の額10
                    OutDATA += If((rs("tb1_J0801") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0801") * 100000)).ToString("000000000000").ToString()   '申出のあった数１の額10
                    OutDATA += If((rs("tb1_J0804") >= 0), "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0804") * 100000)).ToString("000000000000").ToString()   '申出のあった数２の額10
                    ' The remaining fields are printed by Val with the "0" format and no padding,
                    ' alongside literal "0" entries that hold fixed positions. With every value
                    ' from 0 to 9, these fields take 19 characters, so 100 + 208 + 19 + 697 spaces
                    ' = 1024. A value of 10 or more adds a character and shifts everything after
                    ' it.
                    OutDATA += Val(rs("tb1_J0901")).ToString("0")                   '申出のあった数１の件数10
                    OutDATA += Val(rs("tb1_J0902")).ToString("0")                   '申出のあった数２の件数10
                    OutDATA += Val(rs("tb1_J0903")).ToString("0")                   '割合の区分
                    OutDATA += "0"
                    OutDATA += Val(rs("tb1_J0905")).ToString("0")                   '申出のあった数１の件数20
                    OutDATA += Val(rs("tb1_J0906")).ToString("0")                   '申出のあった数２の件数20
                    OutDATA += Val(rs("tb1_J0907")).ToString("0")                   '割合の区分
                    OutDATA += "0"
                    OutDATA += "0"
                    OutDATA += Val(rs("tb1_J0910")).ToString("0")                   '精神障害者の医科件数10
                    OutDATA += Val(rs("tb1_J0911")).ToString("0")                   '結核患者の医科件数10
                    OutDATA += Val(rs("tb1_J0912")).ToString("0")                   '感染症患者の医科件数10
                    OutDATA += Val(rs("tb1_J0913")).ToString("0")                   '身体障害者の医科件数10
                    OutDATA += Val(rs("tb1_J0914")).ToString("0")                   '老人福祉等の医科件数10
                    OutDATA += Val(rs("tb1_J0915")).ToString("0")                   '被爆者の医科件数10
                    OutDATA += Val(rs("tb1_J0916")).ToString("0")                   '精神障害者の歯科件数10
                    OutDATA += Val(rs("tb1_J0917")).ToString("0")                   '結核患者の歯科件数10
                    OutDATA += Val(rs("tb1_J0918")).ToString("0")                   '感染症患者の歯科件数10
                    OutDATA += Val(rs("tb1_J0919")).ToString("0")                   '身体障害者の歯科件数10
                    OutDATA += Space(697)                                                                                           '予備項目（スペース：半角文字）
                    OutDATA += vbCrLf
                    ' Both records of the row are written in one call. OUTCNT is raised only after
                    ' that write, so it counts rows, each of which produced two lines.
                    sw.Write(OutDATA)
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' Close flushes the buffered text on the normal path. The Dispose in the Finally block
            ' releases the writer when an exception skipped this line.
            sw.Close()
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is prefixed to
            ' the message. The Finally block still runs before the new exception leaves the
            ' method.
            Throw New Exception("DJOY1100 " & ex.Message, ex)
        Finally
            ' The writer is released before the existence check, so the file is closed by the time
            ' it may be deleted.
            If sw IsNot Nothing Then sw.Dispose()
            ' The decision rests only on OUTCNT. The file is removed when no row was written,
            ' whether the query returned nothing or something threw before the first write.
            ' Otherwise the file stays and OUTCNT is added to JISCNT, including when an exception
            ' occurred after some rows. VB's And evaluates both operands, and File.Exists only
            ' reads.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is still Nothing when the file could not be opened or the query threw, so
            ' it is disposed only if it was obtained.
            If IsNothing(rs) = False Then
                rs.Dispose()
            End If
        End Try
        ' This point is also reached when no rows matched and the file was deleted, so True does
        ' not imply that a file exists at gPATH.
        DJOY1100 = True
    End Function
End Class
