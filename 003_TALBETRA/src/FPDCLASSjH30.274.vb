' Exports one fixed-width text record for each JISKT02 row that falls in a range of fiscal years
' and a prefecture, optionally narrowed to one insurer, to the file at gPATH. DJOK2000 first
' builds a SELECT with its filters. It then streams rows from dbj.ExecuteSql2, turns each row into
' a 1024-character line ended by CR/LF, and writes it in code page 932. The class-level counter
' OUTCNT is reset per call and counts written lines; at the end a zero count deletes the file, and
' a nonzero count is added to the running total JISCNT, which this method never resets.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Partial Public Class FPDCLASSjH30
#Region "ＤＪＯＫ２０００"      '----- INSERT 2015/04/02 FPデータ仕様ver.18
    '''<summary>
    '''ＤＪＯＫ２０００データファイル作成
    '''</summary>
    '''<param name="g開始年度">開始年度</param>
    '''<param name="g終了年度">終了年度</param>
    '''<param name="gPATH">出力先ファイルパス</param>
    '''<param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    '''<param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者番号</param>
    '''<returns>True:成功, False:失敗</returns>
    '''<remarks></remarks>
    Public Function DJOK2000(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        'DJOK2000データ形式
        '   レイアウト定義　　　　　　　　　　　　　
        '   ・ファイル形式（ファイルレイアウト）
        '   　    データ形式：７ビットＪＩＳテキスト
        '   　    ブロック化：なし（１ブロック１レコード）
        '   　    区切り記号：改行シーケンス（CR/LF）
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""     'SQL文組立
        ' Reused for every record and cleared at the top of each loop pass, so no text carries
        ' over from one row to the next.
        Dim strDat As String = ""     'データ項目

        'ＳＥＬＥＣＴ文
        strSQL = "select "
        ' Each column gets an alias of tb1_ plus its name, and the row loop reads fields by those
        ' aliases, so a renamed alias must be changed in both places.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        ' The 39 J columns map to the amount fields N(0101) through N(0139) that the loop appends;
        ' adding or removing one changes the 1024-character record length.
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0005 as tb1_J0005"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0294 as tb1_J0294"
        strSQL += ",tb1.J0295 as tb1_J0295"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0063 as tb1_J0063"
        strSQL += ",tb1.J0064 as tb1_J0064"
        strSQL += ",tb1.J0065 as tb1_J0065"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0074 as tb1_J0074"
        strSQL += ",tb1.J0075 as tb1_J0075"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0084 as tb1_J0084"
        strSQL += ",tb1.J0085 as tb1_J0085"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0094 as tb1_J0094"
        strSQL += ",tb1.J0095 as tb1_J0095"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0105 as tb1_J0105"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0123 as tb1_J0123"
        strSQL += ",tb1.J0124 as tb1_J0124"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0144 as tb1_J0144"
        strSQL += ",tb1.J0145 as tb1_J0145"
        strSQL += " from JISKT02 as tb1 "
        ' An empty insurer number selects every insurer of the prefecture. Both branches keep only
        ' HCD values present in 保険者マスタ and drop HCD 901 through 914, compared as text. The year
        ' bounds are quoted with any single quote doubled, while TCD goes through Val so only a
        ' number reaches the SQL: "07" becomes tb1.TCD=7, and a non-numeric value becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL += " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and " _
            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
            & " and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD) " _
            & " and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Adds an HCD equality to the same filters; an insurer number of "012" passes through
            ' Val and is written as tb1.HCD=12, so leading zeros in the argument do not matter.
            strSQL += " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and " _
            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
            & "   and " _
            & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
            & " and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD) " _
            & " and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Rows arrive sorted by prefecture, then insurer, and the file keeps that order because
        ' each row is written as soon as it is read.
        strSQL += " ORDER BY TCD ASC , HCD ASC "

        ' Set to False before any work starts; because every exception is rethrown, a caller sees
        ' either True or an exception.
        DJOK2000 = False
        ' Declared outside Try so the Finally block can close the writer even when the query or a
        ' row fails.
        Dim sw As StreamWriter = Nothing
        Try
            ' Code page 932 is the Windows Japanese code page; all output, padding included, is
            ' encoded with it.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' Reset before the file is opened, so a failure before the first row leaves OUTCNT at
            ' zero and the Finally block deletes any file found at gPATH, including one that
            ' existed before this call.
            OUTCNT = 0
            ' Append is False, so an existing file at gPATH is overwritten rather than extended.
            sw = New StreamWriter(gPATH, False, enc)

            dr = dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is written, OUTCNT stays 0, and the freshly created
            ' empty file is removed in Finally.
            If dr.HasRows Then
                While dr.Read

                    Dim w生年月日 As Date
                    ' NENDO is converted to a Date here under Option Strict Off; a value that
                    ' cannot convert throws, and the export ends through the Catch block.
                    w生年月日 = dr("tb1_NENDO")

                    strDat = ""

                    ' The record header begins with the last two digits of the NENDO year, then
                    ' TCD padded to 2 digits and HCD to 3, so TCD 7 and HCD 12 give 07 and 012.
                    strDat += DateTime.Parse(dr("tb1_NENDO")).ToString("yy") 'N(0202)団体コード（上２桁）
                    strDat += Val(dr("tb1_TCD")).ToString("00") 'N(0204)団体コード（下２桁）
                    strDat += Val(dr("tb1_HCD")).ToString("000") 'N(0205)保険者番号
                    ' Constant settlement form type 01, followed by today's date as yyMMdd, so the
                    ' creation date reflects the run day rather than the data.
                    strDat += "01" 'N(0602)決算様式種別
                    strDat += Date.Today.ToString("yyMMdd") 'N(0706)第４表経理内容作成年月日
                    ' The insurer category comes from a lookup on 保険者マスタ by the row's HCD and TCD;
                    ' Val makes it numeric and the "0" format writes it without padding, so the
                    ' header stays at 16 characters only while the value is a single digit.
                    strDat += Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0") 'X(0201)保険者区分
                    ' Blank filler of one space plus 84 minus LenB(" ") spaces, which is 84
                    ' characters when LenB counts the space as 1, bringing the header to 100
                    ' characters.
                    strDat += If(LenB(" ") < 84, " " & New String(" ", 84 - LenB(" ")), " ") 'D(0202)空白
                    ' Each amount field is 13 characters: a sign character (0 for zero or
                    ' positive, - for negative) and the absolute value in 12 digits. For example,
                    ' 1234 becomes 0000000001234 and -1234 becomes -000000001234. A fractional
                    ' part is rounded off by the integer format. The same pattern repeats for
                    ' every J column through J0145.
                    strDat += If(dr("tb1_J0004") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0004"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0004"))).ToString("000000000000"))  'N(0101)①．医業収益決算額（100円単位）（表番号：04-01）
                    strDat += If(dr("tb1_J0005") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0005"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0005"))).ToString("000000000000"))  'N(0102)②．医業費用決算額（100円単位）（表番号：04-05）
                    strDat += If(dr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"))  'N(0103)③．医業収益決算額（10円単位）（表番号：04-01）
                    strDat += If(dr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"))  'N(0104)④．医業費用決算額（10円単位）（表番号：04-05）
                    strDat += If(dr("tb1_J0294") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0294"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0294"))).ToString("000000000000"))  'N(0105)⑦．医業収益決算額（円単位）（表番号：04-01）
                    strDat += If(dr("tb1_J0295") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0295"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0295"))).ToString("000000000000"))  'N(0106)⑧.医業費用決算額（円単位）（表番号：04-05）
                    strDat += If(dr("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000"))  'N(0107)①初診料（再掲：地域医療貢献加算を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000"))  'N(0108)②再診料（再掲：地域包括診療料・特定疾患療養管理料を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0063") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000"))  'N(0109)③医学管理料（再掲：地域包括診療加算・地域包括診療料、(管・看)退院時共同指導料１、(管・看)在宅患者訪問看護・指導料、在宅時医学総合管理料、施設入居時等医学総合管理料、認知症地域包括診療加算を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0064") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0064"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0064"))).ToString("000000000000"))  'N(0110)④在宅医療（再掲：在宅がん医療総合診療料を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0065") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0065"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0065"))).ToString("000000000000"))  'N(0111)⑤投薬料（再掲：月平均６回以上の投薬、服用薬剤調整支援料、薬剤総合評価調整管理料を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000"))  'N(0112)⑥注射料（再掲：月平均６回以上の注射、注射の関連項目を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000"))  'N(0113)⑦処置（再掲：在宅患者訪問処置料、自己注射指導料、材料加算、突合び、薬剤塗布、自己注射と関連する手技料を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000"))  'N(0114)⑧救急医療管理加算（再掲：夜間休日救急搬送医学管理料を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0074") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0074"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0074"))).ToString("000000000000"))  'N(0115)⑨在宅時医学総合管理料及び施設入居時等医学総合管理料（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0075"))).ToString("000000000000"))  'N(0116)⑩検査料（再掲：（検体検査料判断料、検体検体検査管理加算（Ⅰ）・（Ⅱ）・（Ⅲ）、検体検査管理加算（Ⅳ）、遺伝学的検査の検査料通則１及び検査料通則２を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000"))  'N(0117)⑪画像診断（再掲：画像診断管理加算を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000"))  'N(0118)⑫投薬及び処置のための検査（再掲：検体検査料判断料、１００項目以上の検体検査の特例及び検体検査管理加算（ⅠからⅣまで）（在宅時検体採取管理料及び救急検体採取管理料を除く）並びに１００項目以上の生体検査の特例を除く（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000"))  'N(0119)1)入院時食事療養費（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0084") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0084"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0084"))).ToString("000000000000"))  'N(0120)⑭入院時食事療養（標準負担額を除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0085"))).ToString("000000000000"))  'N(0121)⑮入院時生活療養(Ⅰ)（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000"))  'N(0122)2)部位ごとによる包括評価分（再掲：⑩細分化できないものに限る）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000"))  'N(0123)3）薬价等（再掲：⑤，⑥，⑦に内包されるものを除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000"))  'N(0124)4）特定保険医材料費（再掲：⑤，⑥，⑦に内包されるものを除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0094") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0094"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0094"))).ToString("000000000000"))  'N(0125)⑰給食用材料費（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0095"))).ToString("000000000000"))  'N(0126)⑱特殊療養費（再掲：⑨に内包されるものを除く）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000"))  'N(0127)⑲医業収益その他（再掲：容器代、文書料、混合医療に係る特定療養費、国等又は地方公共団体が実施する予防接種に係る一部負担金等、自動車事故による一部負担金等収入、産業医に係る診断書料、法第76条第２項に基づく委託料及び学校医に係る診断書料）（100円単位）（表番号：04-05（1））
                    strDat += If(dr("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000"))  'N(0128)⑳給与費（100円単位）（表番号：04-05（2））
                    strDat += If(dr("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000"))  'N(0129)21）入院時食事療養費に係る給食材料費（100円単位）（表番号：04-05（2））
                    strDat += If(dr("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0105"))).ToString("000000000000"))  'N(0130)㉒入院時生活療養（Ⅰ）に係る給食材料（温食・生食にかかる用食材料を除く）（100円単位）（表番号：04-05（2））
                    strDat += If(dr("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000"))  'N(0131)1．当該保険者の被扶養者（100円単位）（表番号：04-05（3））
                    strDat += If(dr("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000"))  'N(0132)2．被保険者(1.を除く)（100円単位）（表番号：04-05（3））
                    strDat += If(dr("tb1_J0123") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000"))  'N(0133)3．高齢者の医療の確保に関する法律に基づく被保険者（70歳から74歳まで）(2.を除く)（100円単位）（表番号：04-05（3））
                    strDat += If(dr("tb1_J0124") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0124"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0124"))).ToString("000000000000"))  'N(0134)1)一般（再掲：診療所の届出を有しないものを除く））（100円単位）（表番号：04-05（4））
                    strDat += If(dr("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0141"))).ToString("000000000000"))  'N(0135)①医師の人件費（再掲：所属医師全員で３名以下の診療所を除く）（100円単位）（表番号：04-05（4））
                    strDat += If(dr("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000"))  'N(0136)②看護職員等の人件費（100円単位）（表番号：04-05（4））
                    strDat += If(dr("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0143"))).ToString("000000000000"))  'N(0137)③事務部門等職員の人件費及び本部人件費（100円単位）（表番号：04-05（4））
                    strDat += If(dr("tb1_J0144") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0144"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0144"))).ToString("000000000000"))  'N(0138)2)退職給与引当金繰入額（100円単位）（表番号：04-05（4））
                    strDat += If(dr("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0145"))).ToString("000000000000"))  'N(0139)(100円単位)（表番号：04-05（4））
                    ' Trailing padding: a header of 100, plus 39 amounts of 13 characters (507),
                    ' plus these 417 spaces makes a 1024-character record.
                    strDat += New String(" ", 417)


                    ' Each record ends with CR/LF as the layout requires, giving exactly one line
                    ' per source row.
                    strDat += vbCrLf
                    '書込
                    sw.Write(strDat)
                    ' Counts records for this call only; Finally uses the count to choose between
                    ' deleting the file and adding to JISCNT.
                    OUTCNT += 1
                End While
            End If

            ' Closing here flushes the buffered text before Finally checks the count; the second
            ' Close in Finally then has no further effect on the writer.
            sw.Close()

        Catch ex As Exception
            ' The caught exception is kept as InnerException, so its type and stack trace stay
            ' available to the caller.
            Throw New Exception("DJOK2000 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the file handle is released before the file may
            ' be deleted below.
            If sw IsNot Nothing Then
                sw.Close()
            End If
            ' A run that wrote no records, whether from an empty result or an early failure,
            ' leaves no file behind. If a failure occurs after some rows were written, the partial
            ' file stays and its rows are still added to JISCNT.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the file decision, whether or not any rows were
            ' read.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try


        ' Reached only when no exception escaped, so True means every selected row was written.
        DJOK2000 = True


    End Function
#End Region

End Class
