' Builds the rows of a medical benefit results report (form 1) for a range of fiscal years and one
' prefecture code, optionally narrowed to one insurer code. A main query over JISY07011 picks the
' qualifying rows. For each row, a second query reads one total from JISY07012 for the same year,
' prefecture and insurer. Each row is then written as fixed-width text fields into one column of
' the class-level array JISYFDW, and the class-level OUTCNT holds the index of the last column
' filled. Both are reset on entry, so a caller must read them after this function returns and
' before calling it again.
Option Strict Off
Imports System.Data.OleDb
Imports System.Web.HttpContext

Partial Public Class FPDCLASSjH30
    '---------------------------------------------------------------------
    ' 医療給付実績報告書(様式1) 
    '---------------------------------------------------------------------
    Function DJOY060111(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim WR_RESULT As Boolean
        ' rs2 is reopened once per main row. It is also disposed in Finally so that the reader
        ' from the last pass is released when an exception escapes the loop.
        Dim rs1, rs2 As System.Data.Odbc.OdbcDataReader
        rs1 = Nothing
        rs2 = Nothing
        Dim sql As String = ""
        Dim sql1 As String = ""
        ' OUTCNT is incremented before each row is written, so starting at -1 puts the first row
        ' in column 0. If the query returns no rows, OUTCNT stays -1 and callers must use it
        ' rather than the array bounds, because column 0 still exists but is empty.
        OUTCNT = -1
        ' The first index is the field position (0 to 200) and the second is the row. The row must
        ' be the last dimension because ReDim Preserve can only grow the last one. This also
        ' discards any results left from an earlier call.
        ReDim JISYFDW(200, 0)

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.J1021 As tb1_J1021"
        sql += ", tb1.J1031 As tb1_J1031"
        sql += ", tb1.J100101 As tb1_J100101"
        sql += ", tb1.J104101 As tb1_J104101"
        sql += ", tb1.J104401 As tb1_J104401"
        sql += ", tb1.J104501 As tb1_J104501"
        sql += ", tb1.J100102 As tb1_J100102"
        sql += ", tb1.J104102 As tb1_J104102"
        sql += ", tb1.J104402 As tb1_J104402"
        sql += ", tb1.J104502 As tb1_J104502"
        sql += ", tb1.J100103 As tb1_J100103"
        sql += ", tb1.J104103 As tb1_J104103"
        sql += ", tb1.J104403 As tb1_J104403"
        sql += ", tb1.J104503 As tb1_J104503"
        sql += ", tb1.J100104 As tb1_J100104"
        sql += ", tb1.J104104 As tb1_J104104"
        sql += ", tb1.J104404 As tb1_J104404"
        sql += ", tb1.J104504 As tb1_J104504"
        sql += ", tb1.J100105 As tb1_J100105"
        sql += ", tb1.J104105 As tb1_J104105"
        sql += ", tb1.J104405 As tb1_J104405"
        sql += ", tb1.J104505 As tb1_J104505"
        sql += ", tb1.J100106 As tb1_J100106"
        sql += ", tb1.J104106 As tb1_J104106"
        sql += ", tb1.J104406 As tb1_J104406"
        sql += ", tb1.J104506 As tb1_J104506"
        sql += ", tb1.J100107 As tb1_J100107"
        sql += ", tb1.J104107 As tb1_J104107"
        sql += ", tb1.J104407 As tb1_J104407"
        sql += ", tb1.J104507 As tb1_J104507"
        sql += ", tb1.J100108 As tb1_J100108"
        sql += ", tb1.J104108 As tb1_J104108"
        sql += ", tb1.J104408 As tb1_J104408"
        sql += ", tb1.J104508 As tb1_J104508"
        sql += ", tb1.J100109 As tb1_J100109"
        sql += ", tb1.J104109 As tb1_J104109"
        sql += ", tb1.J104409 As tb1_J104409"
        sql += ", tb1.J104509 As tb1_J104509"
        sql += ", tb1.NENDO  As tb1_NENDO "
        sql += ", tb1.TCD  As tb1_TCD "
        sql += ", tb1.HCD  As tb1_HCD "
        sql += ", tb1.J1201 As tb1_J1201"
        sql += ", tb1.J1205 As tb1_J1205"
        sql += ", tb1.J1211 As tb1_J1211"
        sql += ", tb1.J1215 As tb1_J1215"
        sql += " from JISY07011 As tb1 "
        ' An empty insurer code selects every insurer in the prefecture. Otherwise the second
        ' branch adds an equality on HCD; apart from that, the two filters are the same.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with embedded single quotes doubled. The prefecture code
            ' passes through Val, so it is embedded as an unquoted number, and a value with no
            ' leading digit becomes 0. A row qualifies only if its insurer exists in 保険者マスタ and
            ' its 報告マスタ flag J_FPD equals 1. A missing 報告マスタ row makes the subquery null, so that
            ' row is excluded. Codes 901 through 914 are excluded by string comparison.
            sql += " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ" _
                & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and   tb1.DIV=00"
        Else
            ' Val also turns the insurer code into a bare number, so an input of "007" is compared
            ' as HCD=7.
            sql += " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()).ToString() _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ" _
                & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and   tb1.DIV=00 "

        End If


        ' Reaching P_EXIT is the only way the function returns, and it sets True there. Any
        ' failure leaves by the rethrow in Catch instead, so callers never receive False.
        WR_RESULT = False
        Try
            'データベース(SQLserver)共通クラスを使用し、診療年月分のファイルをオープン
            rs1 = dbj.ExecuteSql2(sql)

            If rs1.HasRows Then
                While rs1.Read

                    ' NENDO is read as a date and reformatted as yyyy/MM/dd. The subquery then
                    ' matches JISY07012 on the same year value in a fixed text form.
                    Dim wNENDO As Date
                    wNENDO = rs1.Item("tb1_NENDO")

                    sql1 = ""
                    sql1 += "SELECT t1.J1191 As t1_J1191"

                    sql1 += " FROM JISY07012 As t1"

                    ' TCD and HCD are concatenated straight from the main row without quotes, so
                    ' the match depends on the database comparing these columns numerically.
                    sql1 += " WHERE  t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & rs1.Item("tb1_TCD") _
                        & " AND t1.HCD=" & rs1.Item("tb1_HCD")
                    sql1 += " AND t1.DIV=00"

                    rs2 = dbj.ExecuteSql2(sql1)
                    ' Only element 0 is used. It stays Nothing when the subquery finds no row or
                    ' returns null, and the If below then turns that into "0".
                    Dim wJ1191() As String = New String(1) {}

                    ' Only the first row of the subquery is read, so any further JISY07012 rows
                    ' for the same key are ignored.
                    If rs2.HasRows AndAlso rs2.Read() Then
                        If IsDBNull(rs2.Item("t1_J1191")) = False Then
                            wJ1191(0) = rs2.Item("t1_J1191")
                        End If
                    End If
                    ' Disposed on each pass so that only one extra reader is open per main row.
                    rs2.Dispose()
                    '-----------------------------------------
                    'データ通し項目の設定（１データ目）
                    '-----------------------------------------
                    Dim T合計_J1191 As String = If(wJ1191(0), "0")

                    OUTCNT = OUTCNT + 1
                    ' Each row adds one column. Field positions this function does not assign (7
                    ' to 46, 56 to 76 and 111 to 200) stay Nothing in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps only the last two digits of the year; a NENDO of 2023/04/01 gives
                    ' "23". The column value is converted to text and parsed again, so this relies
                    ' on the current culture reading back its own date format.
                    JISYFDW(0, OUTCNT) = Date.Parse(rs1.Item("tb1_NENDO")).ToString("yy")          '年度(末尾2けた)
                    ' Val removes any leading zeros or text form, and the format pads back to a
                    ' fixed width: prefecture 3 becomes "03", and insurer 7 on the next line
                    ' becomes "007". Values wider than the pattern are written in full.
                    JISYFDW(1, OUTCNT) = Val(rs1.Item("tb1_TCD")).ToString("00")          'レセプト県番号
                    JISYFDW(2, OUTCNT) = Val(rs1.Item("tb1_HCD")).ToString("000")          '保険者番号
                    JISYFDW(3, OUTCNT) = "01"                                             'データ識別  印字しない
                    ' Stamped with the date of this run, not with any date from the data; a run on
                    ' 5 March 2024 writes "240305".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                    '作成年月日           印字しない
                    ' The insurer master is looked up by HCD and TCD. Val yields 0 for
                    ' a result with no leading digit. Values above 9 widen this one-character
                    ' field.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs1.Item("tb1_HCD") & " and TCD=" & rs1.Item("tb1_TCD"))).ToString("0")           '帳票区分    印字しない  2014 必要
                    ' Fills 84 spaces of reserved width so the record keeps its fixed layout.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                              '予備    印字しない

                    ' Signed quantities use a 13-character form: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value padded to 12
                    ' digits. For example, 1500 becomes "0000000001500" and -3 becomes
                    ' "-000000000003". The same pattern repeats for every count, day and amount
                    ' field below, including the total and the four reduction counts at the end.
                    JISYFDW(77, OUTCNT) = If(rs1.Item("tb1_J1021") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1021"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1021"))).ToString("000000000000").ToString)    '　一般（入院）件数
                    JISYFDW(78, OUTCNT) = If(rs1.Item("tb1_J1031") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1031"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1031"))).ToString("000000000000").ToString)    '　一般（入院）日数
                    ' Name fields are padded with trailing spaces until LenB reports 10. If LenB
                    ' gives 6, four spaces are added. A value whose LenB is already 10 or more is
                    ' passed through unchanged, with no truncation. Positions 47 to 55 carry the
                    ' nine names, in the same order as the nine count/price/amount triples stored
                    ' at 79 to 105.
                    JISYFDW(47, OUTCNT) = CStr(If(LenB(CStr(rs1.Item("tb1_J100101"))) < 10, rs1.Item("tb1_J100101") & New String(" ", 10 - LenB(CStr(rs1.Item("tb1_J100101")))), rs1.Item("tb1_J100101")))    '　一般（入院）外（合計）計算名      X(5ﾊﾞｲﾄ)   X(10)                    
                    JISYFDW(79, OUTCNT) = If(rs1.Item("tb1_J104101") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104101"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104101"))).ToString("000000000000").ToString)    '　　一般（入院）外（合計）決定件数 S9(12)    S9(12)                       
                    ' Unit prices are scaled by 100000 so that five decimal places become whole
                    ' digits. The fixed format then rounds any remaining fraction; 12.34567 gives
                    ' "0" followed by "000001234567". Math.Abs and the fixed "0" prefix mean a
                    ' negative price is written the same as its positive value.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104401") * 100000)).ToString("000000000000").ToString     '      Ｖ(5)         　一般（入院）外（合計）単価          S9(12)V99
                    JISYFDW(81, OUTCNT) = If(rs1.Item("tb1_J104501") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104501"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104501"))).ToString("000000000000").ToString)    '　一般（入院）外（合計）決定金額    S9(12)         　Ｖ(3)         　一般（入院）外（合計）決定金額      S9(12)                    
                    JISYFDW(48, OUTCNT) = CStr(If(LenB(CStr(rs1.Item("tb1_J100102"))) < 10, rs1.Item("tb1_J100102") & New String(" ", 10 - LenB(CStr(rs1.Item("tb1_J100102")))), rs1.Item("tb1_J100102")))    '　一般（入院）外（うち往診）計算名      X(5)          X(10)                        
                    ' Each triple is stored in the order count, unit price, amount, so category n
                    ' uses positions 79+3(n-1) to 81+3(n-1). This second category uses 82 to 84.
                    JISYFDW(82, OUTCNT) = If(rs1.Item("tb1_J104102") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104102"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104102"))).ToString("000000000000").ToString)   '　　一般（入院）外（うち往診）決定件数   S9(12)        　  S9(12)                       
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104402") * 100000)).ToString("000000000000").ToString    '　一般（入院）外（うち往診）単価                 S9(12)V99     　Ｖ(5)          
                    JISYFDW(84, OUTCNT) = If(rs1.Item("tb1_J104502") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104502"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104502"))).ToString("000000000000").ToString)   '　一般（入院）外（うち往診）決定金額     S9(12)　                     　Ｖ(3)　 　　一般（入院）外（うち往診）決定金額 S9(12)                  
                    JISYFDW(49, OUTCNT) = CStr(If(LenB(CStr(rs1.Item("tb1_J100103"))) < 10, rs1.Item("tb1_J100103") & New String(" ", 10 - LenB(CStr(rs1.Item("tb1_J100103")))), rs1.Item("tb1_J100103")))   '　　一般（入院）外（うち時間外）計算名      X(5)          X(10)                      
                    JISYFDW(85, OUTCNT) = If(rs1.Item("tb1_J104103") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104103"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104103"))).ToString("000000000000").ToString)   '　一般（入院）外（うち時間外）決定件数   S9(12)                       S9(12)   
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104403") * 100000)).ToString("000000000000").ToString   '　　　一般（入院）外（うち時間外）単価                 S9(12)V99     　Ｖ(5)                      
                    JISYFDW(87, OUTCNT) = If(rs1.Item("tb1_J104503") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104503"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104503"))).ToString("000000000000").ToString)    '　　　一般（入院）外（うち時間外）決定金額     S9(12)         　Ｖ(3)         　　一般（入院）外（うち時間外）決定金額 S9(12)                  
                    JISYFDW(50, OUTCNT) = CStr(If(LenB(CStr(rs1.Item("tb1_J100104"))) < 10, rs1.Item("tb1_J100104") & New String(" ", 10 - LenB(CStr(rs1.Item("tb1_J100104")))), rs1.Item("tb1_J100104")))     '　 　一般（入院）外（うち休日）計算名  X(5ﾊﾞｲﾄ)   X(10)                         
                    JISYFDW(88, OUTCNT) = If(rs1.Item("tb1_J104104") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104104"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104104"))).ToString("000000000000").ToString)    '　　　一般（入院）外（うち休日）決定件数 S9(12)    S9(12)                       
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104404") * 100000)).ToString("000000000000").ToString    '　　　一般（入院）外（うち休日）単価           S9(12)V99     Ｖ(5)         　　一般（入院）外（うち休日）単価      S9(12)V99                 
                    JISYFDW(90, OUTCNT) = If(rs1.Item("tb1_J104504") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104504"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104504"))).ToString("000000000000").ToString)   '　　　一般（入院）外（うち休日）決定金額 S9(12)      V3　              一般（入院）外（うち休日）決定金額 S9(12)                 
                    JISYFDW(51, OUTCNT) = CStr(If(LenB(CStr(rs1.Item("tb1_J100105"))) < 10, rs1.Item("tb1_J100105") & New String(" ", 10 - LenB(CStr(rs1.Item("tb1_J100105")))), rs1.Item("tb1_J100105")))     '　一般（入院外＋歯科）（合計）計算名    X(5ﾊﾞｲﾄ)   X(10)                       
                    JISYFDW(91, OUTCNT) = If(rs1.Item("tb1_J104105") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104105"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104105"))).ToString("000000000000").ToString)    '　　一般（入院外＋歯科）（合計）決定件数 S9(12)    S9(12)                       
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104405") * 100000)).ToString("000000000000").ToString    '　　    一般（入院外＋歯科）（合計）単価V5　           S9(12)V99     Ｖ(5)         　　一般（入院外＋歯科）（合計）単価      S9(12)V99                 
                    JISYFDW(93, OUTCNT) = If(rs1.Item("tb1_J104505") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104505"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104505"))).ToString("000000000000").ToString)    '　　一般（入院外＋歯科）決定金額 S9(12)    V3　  　  　  　　一般（入院外＋歯科）決定金額  S9(12)                 
                    JISYFDW(52, OUTCNT) = CStr(If(LenB(CStr(rs1.Item("tb1_J100106"))) < 10, rs1.Item("tb1_J100106") & New String(" ", 10 - LenB(CStr(rs1.Item("tb1_J100106")))), rs1.Item("tb1_J100106")))      '　　一般（歯科）計算名    X(5ﾊﾞｲﾄ)   X(10) 当該フィールドは均等給付分を含み、食事療養費分は除く                    
                    JISYFDW(94, OUTCNT) = If(rs1.Item("tb1_J104106") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104106"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104106"))).ToString("000000000000").ToString)   '　　　一般（歯科）決定件数    S9(12)       S9(12)
                    ' Same scaling by 100000 as the other unit prices, for the category whose
                    ' count is at 94 and amount at 96.
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(rs1.Item("tb1_J104506") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104506"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104506"))).ToString("000000000000").ToString)   '　　プラス決定金額 　　　　プラス
                    JISYFDW(53, OUTCNT) = CStr(If(LenB(CStr(rs1.Item("tb1_J100107"))) < 10, rs1.Item("tb1_J100107") & New String(" ", 10 - LenB(CStr(rs1.Item("tb1_J100107")))), rs1.Item("tb1_J100107")))    '    　一般（家族療養費）付加給付    X(5ﾊﾞｲﾄ)   X(10)                        
                    JISYFDW(97, OUTCNT) = If(rs1.Item("tb1_J104107") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104107"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104107"))).ToString("000000000000").ToString)   '　　　一般（家族療養費）付加給付　決定件数   S9(12)                S9(12)  
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104407") * 100000)).ToString("000000000000").ToString     '　　　一般（家族療養費）付加給付　単価               S9(12)V99     V5            V3
                    JISYFDW(99, OUTCNT) = If(rs1.Item("tb1_J104507") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104507"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104507"))).ToString("000000000000").ToString)   '　　　一般（家族療養費）付加給付　金額     S9(12)            V12             S9(12)(3)                   
                    JISYFDW(54, OUTCNT) = CStr(If(LenB(CStr(rs1.Item("tb1_J100108"))) < 10, rs1.Item("tb1_J100108") & New String(" ", 10 - LenB(CStr(rs1.Item("tb1_J100108")))), rs1.Item("tb1_J100108")))    '　一般（医療保険）計料名 　               X(5)               X(10)    　　                     　　　　　　
                    JISYFDW(100, OUTCNT) = If(rs1.Item("tb1_J104108") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104108"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104108"))).ToString("000000000000").ToString)   '　　　一般（医療保険）　　　決定件数 　   S9(12)                S9(12)
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104408") * 100000)).ToString("000000000000").ToString '　一般（医療保険）　　　 単価                    S9(12)V99     V5           V3
                    JISYFDW(102, OUTCNT) = If(rs1.Item("tb1_J104508") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104508"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104508"))).ToString("000000000000").ToString)   '　　　一般（医療保険）                     金額 　          S9(12)              V12                 S9(12)(3) 
                    JISYFDW(55, OUTCNT) = CStr(If(LenB(CStr(rs1.Item("tb1_J100109"))) < 10, rs1.Item("tb1_J100109") & New String(" ", 10 - LenB(CStr(rs1.Item("tb1_J100109")))), rs1.Item("tb1_J100109")))    '　一般（医療単価）計算名                   X(5)ﾊﾞｲﾄ   X(10)                        
                    JISYFDW(103, OUTCNT) = If(rs1.Item("tb1_J104109") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104109"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104109"))).ToString("000000000000").ToString)   '　　　　　　　一般（医療単価）　　　　 決定件数 　        S9(12)   S9(12)                    
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104409") * 100000)).ToString("000000000000").ToString    '　　　一般（医療単価）                       単価 　                     　　　　　   S9()
                    JISYFDW(105, OUTCNT) = If(rs1.Item("tb1_J104509") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104509"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J104509"))).ToString("000000000000").ToString)   '　　　一般（医療単価）                          金額 　 　                 　　　　　　S9(12)                 S9()                     
                    ' This total comes from JISY07012, not from rs1. A missing or null total
                    ' from the lookup above is written as zero.
                    JISYFDW(106, OUTCNT) = If(CDbl(T合計_J1191) >= 0, "0" & Math.Abs(Decimal.Parse(T合計_J1191)).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(T合計_J1191)).ToString("000000000000").ToString)    '　一般（合計）　 '〃                            S9(12)               S9（12）                 
                    ' Positions 107 to 110 hold the four reduction counts, taken directly from
                    ' JISY07011 in the signed 13-character form.
                    JISYFDW(107, OUTCNT) = If(rs1.Item("tb1_J1201") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1201"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1201"))).ToString("000000000000").ToString)   '　特定（入院）　                                減免実施件数 S9(12)       S9(12)                   
                    JISYFDW(108, OUTCNT) = If(rs1.Item("tb1_J1205") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1205"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1205"))).ToString("000000000000").ToString)   '　特定（入院時食事療養費）　  　          減免実施件数 S9(12)       S9(12)                   
                    JISYFDW(109, OUTCNT) = If(rs1.Item("tb1_J1211") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1211"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1211"))).ToString("000000000000").ToString)   '　　　特定（院外＋歯科）　                          減免実施件数 S9(12)       S9(12)                   
                    JISYFDW(110, OUTCNT) = If(rs1.Item("tb1_J1215") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1215"))).ToString("000000000000").ToString, "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J1215"))).ToString("000000000000").ToString)   '　　　特定（歯科）     　　                     減免実施件数 S9(12)       S9(12)                   



                End While

            End If

            ' Jumps past Catch and Finally to the label. Finally still runs first, so both readers
            ' are disposed before the function returns True.
            GoTo P_EXIT

        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original exception as the
            ' inner one. JISYFDW and OUTCNT are left holding the rows written before the failure.
            Throw New Exception("DJOY060111 " & ex.Message, ex)
        Finally
            ' rs1 is Nothing here only if ExecuteSql2 itself threw before returning a reader.
            If rs1 IsNot Nothing Then
                rs1.Dispose()
            End If
            If rs2 IsNot Nothing Then
                rs2.Dispose()
            End If
        End Try

' Reached only from the GoTo after the loop has finished, so it marks the one successful exit.
P_EXIT:
        WR_RESULT = True
        Return WR_RESULT

    End Function


End Class
