' Builds one fixed-layout output record for each qualifying summary row of JISY08F31B and appends
' it to the class-level JISYFDW array. DJOY07036F05 first selects DIV 19 summary rows for a year
' range and a prefecture code, optionally narrowed to one insurer code. For each such row it runs
' a second query that joins the six detail rows (DIV 20 to 25) sharing that row's year, TCD and
' HCD. The summary values and the detail values are formatted into numbered fields of a new
' JISYFDW column at index OUTCNT. OUTCNT and JISYFDW are shared class state, so each call adds
' columns after those left by earlier calls, and the two helpers at the end turn the caller's
' arguments into SQL literals.
Imports Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.HttpContext
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Printing

Partial Public Class FPDCLASSjH30

    '2020/07/13 前期高齢(FPD)情報（国保連へ提出する総括表情報建）
    Public Function DJOY07036F05(ByVal g開始年度 As String, ByVal g終了年度 As String,
                          ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' SQL holds the outer summary query, built once; W_SQL is rebuilt from scratch for every
        ' summary row inside the loop.
        Dim SQL As String = ""
        ' rs is the outer reader over summary rows; rs2 is reused for each row's detail query, so
        ' the old reader is disposed before every new query and the last one in Finally.
        Dim rs As OdbcDataReader = Nothing
        Dim rs2 As OdbcDataReader = Nothing
        Dim W_SQL As String = ""

        ' Only the summary row's own values are read from this query; NENDO, TCD and HCD also key
        ' the detail query built for each row.
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J0001 As tb1_J0001"
        SQL += ", tb1.J0011 As tb1_J0011"
        SQL += ", tb1.J0012 As tb1_J0012"
        SQL += ", tb1.J0013 As tb1_J0013"
        SQL += ", tb1.J0014 As tb1_J0014"
        SQL += ", tb1.J0015 As tb1_J0015"
        SQL += ", tb1.J0017 As tb1_J0017"
        SQL += ", tb1.J0018 As tb1_J0018"
        SQL += ", tb1.J0019 As tb1_J0019"
        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "
        SQL += " from JISY08F31B As tb1 "
        ' An empty insurer code selects every insurer of the prefecture; otherwise the same filter
        ' is used with one added condition on HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds go in as quoted text and the prefecture code as a parsed integer.
            ' Both helpers run before the Try block, so a non-numeric or empty prefecture code
            ' throws FormatException straight to the caller, without the method-name prefix added
            ' in Catch. A row qualifies only if its insurer exists in 保険者マスタ, its 報告マスタ J_FPD
            ' value is 1, and its HCD is not one of the fourteen codes 901 to 914.
            SQL += " where  tb1.NENDO between " & ToSqlTextLiteral(g開始年度) & " and " & ToSqlTextLiteral(g終了年度) & " " &
                    "  and   tb1.TCD=" & ToSqlNumberLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                    " and   tb1.DIV=19 " &
                    "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " &
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                    "  and   HCD=tb1.HCD)=1 " &
                    "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above plus tb1.HCD equal to the parsed insurer code; for
            ' example, an argument of "012" becomes HCD=12 in the SQL text.
            SQL += " where  tb1.NENDO between " & ToSqlTextLiteral(g開始年度) & " and " & ToSqlTextLiteral(g終了年度) & " " &
                  "  and   tb1.TCD=" & ToSqlNumberLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   tb1.HCD=" & ToSqlNumberLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                 "  and   tb1.DIV=19 " &
                   "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " &
                     " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                    "  and   HCD=tb1.HCD)=1 " &
                    "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The function reports False until the loop finishes; any failure leaves through the
        ' rethrown exception, so a completed call always returns True.
        DJOY07036F05 = False

        Try
            ' The outer reader stays open while the inner detail queries run for each of its rows.
            rs = dbj.ExecuteSql2(SQL) '国保振り換え収録データを取得 

            ' With no qualifying rows nothing is appended, OUTCNT is unchanged, and the call still
            ' returns True.
            If rs.HasRows Then
                ' Each summary row yields exactly one new JISYFDW column, whether or not its
                ' detail rows are found.
                While rs.Read
                    ' The year value is converted to Date so it can be written into the detail
                    ' query in a fixed yyyy/MM/dd form.
                    Dim wtb1_NENDO As Date = rs("tb1_NENDO")
                    W_SQL = ""
                    ' Selects nine columns from each of the six aliases, in the order J0001, J0011
                    ' to J0015, J0017, J0018, J0019, giving 54 columns in total. That order
                    ' matches the offsets used to fill strArray below.
                    W_SQL += "SELECT " &
                 "t1.J0001 As t1_J0001," &
                 "t1.J0011 As t1_J0011," &
                 "t1.J0012 As t1_J0012," &
                 "t1.J0013 As t1_J0013," &
                 "t1.J0014 As t1_J0014," &
                 "t1.J0015 As t1_J0015," &
                 "t1.J0017 As t1_J0017," &
                 "t1.J0018 As t1_J0018," &
                 "t1.J0019 As t1_J0019," &
                 "t2.J0001 As t2_J0001," &
                 "t2.J0011 As t2_J0011," &
                 "t2.J0012 As t2_J0012," &
                 "t2.J0013 As t2_J0013," &
                 "t2.J0014 As t2_J0014," &
                 "t2.J0015 As t2_J0015," &
                 "t2.J0017 As t2_J0017," &
                 "t2.J0018 As t2_J0018," &
                 "t2.J0019 As t2_J0019," &
                 "t3.J0001 As t3_J0001," &
                 "t3.J0011 As t3_J0011," &
                 "t3.J0012 As t3_J0012," &
                 "t3.J0013 As t3_J0013," &
                 "t3.J0014 As t3_J0014," &
                 "t3.J0015 As t3_J0015," &
                 "t3.J0017 As t3_J0017," &
                 "t3.J0018 As t3_J0018," &
                 "t3.J0019 As t3_J0019," &
                 "t4.J0001 As t4_J0001," &
                 "t4.J0011 As t4_J0011," &
                 "t4.J0012 As t4_J0012," &
                 "t4.J0013 As t4_J0013," &
                 "t4.J0014 As t4_J0014," &
                 "t4.J0015 As t4_J0015," &
                 "t4.J0017 As t4_J0017," &
                 "t4.J0018 As t4_J0018," &
                 "t4.J0019 As t4_J0019," &
                 "t5.J0001 As t5_J0001," &
                 "t5.J0011 As t5_J0011," &
                 "t5.J0012 As t5_J0012," &
                 "t5.J0013 As t5_J0013," &
                 "t5.J0014 As t5_J0014," &
                 "t5.J0015 As t5_J0015," &
                 "t5.J0017 As t5_J0017," &
                 "t5.J0018 As t5_J0018," &
                 "t5.J0019 As t5_J0019," &
                 "t6.J0001 As t6_J0001," &
                 "t6.J0011 As t6_J0011," &
                 "t6.J0012 As t6_J0012," &
                 "t6.J0013 As t6_J0013," &
                 "t6.J0014 As t6_J0014," &
                 "t6.J0015 As t6_J0015," &
                 "t6.J0017 As t6_J0017," &
                 "t6.J0018 As t6_J0018," &
                 "t6.J0019 As t6_J0019"
                    ' The aliases t1 to t6 become detail records 1 to 6 in the output, in that
                    ' order.
                    W_SQL += " FROM JISY08F31B As t1,JISY08F31B As t2,JISY08F31B As t3,JISY08F31B As t4,JISY08F31B As t5,JISY08F31B As t6"
                    ' All six aliases are the same table joined on year, TCD and HCD. If any one
                    ' of the six detail rows is missing, the join yields no row at all, and every
                    ' strArray slot keeps its start value.
                    W_SQL += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" &
                                 " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" &
                                 " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" &
                                 " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" &
                                 " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" &
                                 " AND " & " t1.NENDO='" & wtb1_NENDO.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD")
                    ' The DIV sums give 20 to 25, one per alias, so t1 is the DIV 20 row and t6
                    ' the DIV 25 row, all tied to the summary row's DIV 19.
                    W_SQL += " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"

                    ' The array's upper bound is 54, giving 55 slots. Detail n (1 to 6) uses slots
                    ' 9*(n-1) to 9*(n-1)+8 in the column order of the select list. For example,
                    ' t3_J0013 lands in 9*2+3 = 21.
                    Dim strArray(54) As String
                    ' Sets "0" in the slots at offsets 1 to 5, 7 and 8 of each group of nine.
                    ' These are the J0011 to J0015, J0018 and J0019 slots. A missing or NULL
                    ' amount in one of them therefore formats as zero.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        strArray(k) = "0"
                    Next

                    ' Disposes the previous row's detail reader before running a new query.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    ' The TCD and HCD values from the summary row are concatenated into the detail
                    ' query as they came from the reader.
                    rs2 = dbj.ExecuteSql2(W_SQL) '集計データの抽出
                    ' Only the first joined row is read; with no row, the array keeps the start
                    ' values set above.
                    If rs2.HasRows AndAlso rs2.Read() Then
                        ' A NULL column leaves its slot at its start value ("0" for the amounts).
                        If IsDBNull(rs2("t1_J0001")) = False Then strArray(0) = rs2("t1_J0001")

                        ' Each value is converted implicitly from the reader's Object to String as
                        ' it is stored.
                        If IsDBNull(rs2("t1_J0011")) = False Then strArray(1) = rs2("t1_J0011")
                        If IsDBNull(rs2("t1_J0012")) = False Then strArray(2) = rs2("t1_J0012")
                        If IsDBNull(rs2("t1_J0013")) = False Then strArray(3) = rs2("t1_J0013")
                        If IsDBNull(rs2("t1_J0014")) = False Then strArray(4) = rs2("t1_J0014")
                        If IsDBNull(rs2("t1_J0015")) = False Then strArray(5) = rs2("t1_J0015")
                        If IsDBNull(rs2("t1_J0017")) = False Then strArray(6) = rs2("t1_J0017")
                        If IsDBNull(rs2("t1_J0018")) = False Then strArray(7) = rs2("t1_J0018")
                        If IsDBNull(rs2("t1_J0019")) = False Then strArray(8) = rs2("t1_J0019")
                        If IsDBNull(rs2("t2_J0001")) = False Then strArray(9) = rs2("t2_J0001")
                        If IsDBNull(rs2("t2_J0011")) = False Then strArray(10) = rs2("t2_J0011")
                        If IsDBNull(rs2("t2_J0012")) = False Then strArray(11) = rs2("t2_J0012")
                        If IsDBNull(rs2("t2_J0013")) = False Then strArray(12) = rs2("t2_J0013")
                        If IsDBNull(rs2("t2_J0014")) = False Then strArray(13) = rs2("t2_J0014")
                        If IsDBNull(rs2("t2_J0015")) = False Then strArray(14) = rs2("t2_J0015")
                        If IsDBNull(rs2("t2_J0017")) = False Then strArray(15) = rs2("t2_J0017")
                        If IsDBNull(rs2("t2_J0018")) = False Then strArray(16) = rs2("t2_J0018")
                        If IsDBNull(rs2("t2_J0019")) = False Then strArray(17) = rs2("t2_J0019")
                        If IsDBNull(rs2("t3_J0001")) = False Then strArray(18) = rs2("t3_J0001")
                        If IsDBNull(rs2("t3_J0011")) = False Then strArray(19) = rs2("t3_J0011")
                        If IsDBNull(rs2("t3_J0012")) = False Then strArray(20) = rs2("t3_J0012")
                        If IsDBNull(rs2("t3_J0013")) = False Then strArray(21) = rs2("t3_J0013")
                        If IsDBNull(rs2("t3_J0014")) = False Then strArray(22) = rs2("t3_J0014")
                        If IsDBNull(rs2("t3_J0015")) = False Then strArray(23) = rs2("t3_J0015")
                        If IsDBNull(rs2("t3_J0017")) = False Then strArray(24) = rs2("t3_J0017")
                        If IsDBNull(rs2("t3_J0018")) = False Then strArray(25) = rs2("t3_J0018")
                        If IsDBNull(rs2("t3_J0019")) = False Then strArray(26) = rs2("t3_J0019")
                        If IsDBNull(rs2("t4_J0001")) = False Then strArray(27) = rs2("t4_J0001")
                        If IsDBNull(rs2("t4_J0011")) = False Then strArray(28) = rs2("t4_J0011")
                        If IsDBNull(rs2("t4_J0012")) = False Then strArray(29) = rs2("t4_J0012")
                        If IsDBNull(rs2("t4_J0013")) = False Then strArray(30) = rs2("t4_J0013")
                        If IsDBNull(rs2("t4_J0014")) = False Then strArray(31) = rs2("t4_J0014")
                        If IsDBNull(rs2("t4_J0015")) = False Then strArray(32) = rs2("t4_J0015")
                        If IsDBNull(rs2("t4_J0017")) = False Then strArray(33) = rs2("t4_J0017")
                        If IsDBNull(rs2("t4_J0018")) = False Then strArray(34) = rs2("t4_J0018")
                        If IsDBNull(rs2("t4_J0019")) = False Then strArray(35) = rs2("t4_J0019")
                        If IsDBNull(rs2("t5_J0001")) = False Then strArray(36) = rs2("t5_J0001")
                        If IsDBNull(rs2("t5_J0011")) = False Then strArray(37) = rs2("t5_J0011")
                        If IsDBNull(rs2("t5_J0012")) = False Then strArray(38) = rs2("t5_J0012")
                        If IsDBNull(rs2("t5_J0013")) = False Then strArray(39) = rs2("t5_J0013")
                        If IsDBNull(rs2("t5_J0014")) = False Then strArray(40) = rs2("t5_J0014")
                        If IsDBNull(rs2("t5_J0015")) = False Then strArray(41) = rs2("t5_J0015")
                        If IsDBNull(rs2("t5_J0017")) = False Then strArray(42) = rs2("t5_J0017")
                        If IsDBNull(rs2("t5_J0018")) = False Then strArray(43) = rs2("t5_J0018")
                        If IsDBNull(rs2("t5_J0019")) = False Then strArray(44) = rs2("t5_J0019")
                        If IsDBNull(rs2("t6_J0001")) = False Then strArray(45) = rs2("t6_J0001")
                        If IsDBNull(rs2("t6_J0011")) = False Then strArray(46) = rs2("t6_J0011")
                        If IsDBNull(rs2("t6_J0012")) = False Then strArray(47) = rs2("t6_J0012")
                        If IsDBNull(rs2("t6_J0013")) = False Then strArray(48) = rs2("t6_J0013")
                        If IsDBNull(rs2("t6_J0014")) = False Then strArray(49) = rs2("t6_J0014")
                        If IsDBNull(rs2("t6_J0015")) = False Then strArray(50) = rs2("t6_J0015")
                        If IsDBNull(rs2("t6_J0017")) = False Then strArray(51) = rs2("t6_J0017")
                        If IsDBNull(rs2("t6_J0018")) = False Then strArray(52) = rs2("t6_J0018")
                        If IsDBNull(rs2("t6_J0019")) = False Then strArray(53) = rs2("t6_J0019")
                    End If

                    'JISYFD ｲﾐｰｼﾞ項目転送

                    Dim F5_J0001_1 As String = strArray(0)
                    ' Each F5_Jxxxx_n local is strArray(9*(n-1)+offset) for detail n, with the
                    ' offset from the select-list order. For example, F5_J0001_2 is slot 9 and
                    ' F5_J0019_6 is slot 8+45 = 53.
                    Dim F5_J0001_2 As String = strArray(9)
                    Dim F5_J0001_3 As String = strArray(18)
                    Dim F5_J0001_4 As String = strArray(27)
                    Dim F5_J0001_5 As String = strArray(36)
                    Dim F5_J0001_6 As String = strArray(45)


                    Dim F5_J0011_1 As String = strArray(1)
                    Dim F5_J0011_2 As String = strArray(10)
                    Dim F5_J0011_3 As String = strArray(19)
                    Dim F5_J0011_4 As String = strArray(28)
                    Dim F5_J0011_5 As String = strArray(37)
                    Dim F5_J0011_6 As String = strArray(46)


                    Dim F5_J0012_1 As String = strArray(2)
                    Dim F5_J0012_2 As String = strArray(11)
                    Dim F5_J0012_3 As String = strArray(20)
                    Dim F5_J0012_4 As String = strArray(29)
                    Dim F5_J0012_5 As String = strArray(38)
                    Dim F5_J0012_6 As String = strArray(47)


                    Dim F5_J0013_1 As String = strArray(3)
                    Dim F5_J0013_2 As String = strArray(12)
                    Dim F5_J0013_3 As String = strArray(21)
                    Dim F5_J0013_4 As String = strArray(30)
                    Dim F5_J0013_5 As String = strArray(39)
                    Dim F5_J0013_6 As String = strArray(48)


                    Dim F5_J0014_1 As String = strArray(4)
                    Dim F5_J0014_2 As String = strArray(13)
                    Dim F5_J0014_3 As String = strArray(22)
                    Dim F5_J0014_4 As String = strArray(31)
                    Dim F5_J0014_5 As String = strArray(40)
                    Dim F5_J0014_6 As String = strArray(49)


                    Dim F5_J0015_1 As String = strArray(5)
                    Dim F5_J0015_2 As String = strArray(14)
                    Dim F5_J0015_3 As String = strArray(23)
                    Dim F5_J0015_4 As String = strArray(32)
                    Dim F5_J0015_5 As String = strArray(41)
                    Dim F5_J0015_6 As String = strArray(50)


                    Dim F5_J0017_1 As String = strArray(6)
                    Dim F5_J0017_2 As String = strArray(15)
                    Dim F5_J0017_3 As String = strArray(24)
                    Dim F5_J0017_4 As String = strArray(33)
                    Dim F5_J0017_5 As String = strArray(42)
                    Dim F5_J0017_6 As String = strArray(51)


                    Dim F5_J0018_1 As String = strArray(7)
                    Dim F5_J0018_2 As String = strArray(16)
                    Dim F5_J0018_3 As String = strArray(25)
                    Dim F5_J0018_4 As String = strArray(34)
                    Dim F5_J0018_5 As String = strArray(43)
                    Dim F5_J0018_6 As String = strArray(52)


                    Dim F5_J0019_1 As String = strArray(8)
                    Dim F5_J0019_2 As String = strArray(17)
                    Dim F5_J0019_3 As String = strArray(26)
                    Dim F5_J0019_4 As String = strArray(35)
                    Dim F5_J0019_5 As String = strArray(44)
                    Dim F5_J0019_6 As String = strArray(53)

                    'カウント加算 
                    OUTCNT += 1
                    ' Preserve keeps earlier records in the lower columns and adds one column at
                    ' index OUTCNT. Only the last dimension may change under Preserve, so the
                    ' first bound must stay 200 wherever JISYFDW is resized.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'FD作成共通項目部

                    '前期高齢(FPD)介護情報（国保連へ提出する総括票）
                    JISYFDW(00, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy") 'データ年度 
                    ' Val drops any non-numeric tail and "00" pads to two digits; a TCD of 7 gives
                    ' "07".
                    JISYFDW(01, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    ' Padded to three digits; an HCD of 12 gives "012".
                    JISYFDW(02, OUTCNT) = Val(rs("tb1_HCD")).ToString("000") '保険者コード
                    JISYFDW(03, OUTCNT) = "05" 'データ種別('05':国保連へ提出)
                    ' The processing date is the server's current date as six digits, year first.
                    JISYFDW(04, OUTCNT) = Date.Today.ToString("yyMMdd") '処理年月日
                    ' The insurer division is looked up by HCD and TCD and written as a single
                    ' digit.
                    JISYFDW(05, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0") '保険者区分(=1:都道府県,=2:政令市,=3:市区町村,=4:広域連合 
                    ' Fills the field with 84 spaces.
                    JISYFDW(06, OUTCNT) = New String(" ", 84) '予備
                    '前期高齢(FPD)介護情報（国保連へ提出する総括票）
                    JISYFDW(47, OUTCNT) = If(modString.LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & New String(" ", 10 - modString.LenB(rs("tb1_J0001"))), rs("tb1_J0001"))
                    ' Each amount becomes 13 characters: a sign character ("0" when not negative,
                    ' "-" when negative) followed by the absolute value formatted to 12 digits.
                    ' For example, 1234 gives "0000000001234" and -56 gives "-000000000056". The
                    ' 12-digit format writes no decimals, so a fraction is rounded to a whole
                    ' number.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    ' This field is scaled by 100000 before the same 13-character formatting. For
                    ' example, 0.12345 becomes 12345 and is written as "0000000012345"; any
                    ' remainder after scaling is rounded away by the format.
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(rs("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(rs("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))
                    'ﾚｺｰﾄﾞ01	
                    JISYFDW(48, OUTCNT) = If(modString.LenB(F5_J0001_1) < 10, F5_J0001_1 & New String(" ", 10 - modString.LenB(F5_J0001_1)), F5_J0001_1)     '健診・保健指導提供ＩＤ
                    ' Detail n fills fields 85+(n−1)*8 to 92+(n−1)*8; detail 3, for example, uses
                    ' 101 to 108. A detail value not filled is still "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(F5_J0011_1 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0011_1)).ToString("000000000000"))              '人
                    ' Each detail amount is compared with 0 as a number converted from its string,
                    ' then parsed with Decimal.Parse for the digits; a string that cannot be read
                    ' as a number makes the call throw.
                    JISYFDW(86, OUTCNT) = If(F5_J0012_1 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0012_1)).ToString("000000000000"))              '人
                    JISYFDW(87, OUTCNT) = If(F5_J0013_1 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0013_1)).ToString("000000000000"))              '人
                    JISYFDW(88, OUTCNT) = If(F5_J0014_1 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0014_1)).ToString("000000000000"))              '人
                    JISYFDW(89, OUTCNT) = If(F5_J0015_1 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0015_1)).ToString("000000000000"))              '人
                    ' J0017 is multiplied by 100000 before Decimal.Parse.
                    JISYFDW(90, OUTCNT) = If(F5_J0017_1 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(F5_J0017_1 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(F5_J0017_1 * 100000))).ToString("000000000000"))
                    ' Fields 91 and 92 use the plain 13-character form without scaling; only the
                    ' J0017 field of each detail is scaled.
                    JISYFDW(91, OUTCNT) = If(F5_J0018_1 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0018_1)).ToString("000000000000"))              '円
                    JISYFDW(92, OUTCNT) = If(F5_J0019_1 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0019_1)).ToString("000000000000"))              '円
                    'ﾚｺｰﾄﾞ02	
                    JISYFDW(49, OUTCNT) = If(modString.LenB(F5_J0001_2) < 10, F5_J0001_2 & New String(" ", 10 - modString.LenB(F5_J0001_2)), F5_J0001_2)     '健診・保健指導提供ＩＤ
                    ' Detail 2 follows the same layout as detail 1, using its own eight fields and
                    ' its own ID field.
                    JISYFDW(93, OUTCNT) = If(F5_J0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0011_2)).ToString("000000000000"))              '人
                    JISYFDW(94, OUTCNT) = If(F5_J0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0012_2)).ToString("000000000000"))              '人
                    JISYFDW(95, OUTCNT) = If(F5_J0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0013_2)).ToString("000000000000"))              '人
                    JISYFDW(96, OUTCNT) = If(F5_J0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0014_2)).ToString("000000000000"))              '人
                    JISYFDW(97, OUTCNT) = If(F5_J0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0015_2)).ToString("000000000000"))              '人
                    JISYFDW(98, OUTCNT) = If(F5_J0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(F5_J0017_2 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(F5_J0017_2 * 100000))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(F5_J0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0018_2)).ToString("000000000000"))              '円
                    JISYFDW(100, OUTCNT) = If(F5_J0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0019_2)).ToString("000000000000"))              '円

                    'ﾚｺｰﾄﾞ03	
                    JISYFDW(50, OUTCNT) = If(modString.LenB(F5_J0001_3) < 10, F5_J0001_3 & New String(" ", 10 - modString.LenB(F5_J0001_3)), F5_J0001_3)     '健診・保健指導提供ＩＤ
                    ' Detail 3 fields are filled in the same J0011 to J0019 order as the other
                    ' details.
                    JISYFDW(101, OUTCNT) = If(F5_J0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0011_3)).ToString("000000000000"))              '人
                    JISYFDW(102, OUTCNT) = If(F5_J0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0012_3)).ToString("000000000000"))              '人
                    JISYFDW(103, OUTCNT) = If(F5_J0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0013_3)).ToString("000000000000"))              '人
                    JISYFDW(104, OUTCNT) = If(F5_J0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0014_3)).ToString("000000000000"))              '人
                    JISYFDW(105, OUTCNT) = If(F5_J0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0015_3)).ToString("000000000000"))              '人
                    JISYFDW(106, OUTCNT) = If(F5_J0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(F5_J0017_3 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(F5_J0017_3 * 100000))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(F5_J0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0018_3)).ToString("000000000000"))              '円
                    JISYFDW(108, OUTCNT) = If(F5_J0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0019_3)).ToString("000000000000"))              '円

                    'ﾚｺｰﾄﾞ04	
                    JISYFDW(51, OUTCNT) = If(modString.LenB(F5_J0001_4) < 10, F5_J0001_4 & New String(" ", 10 - modString.LenB(F5_J0001_4)), F5_J0001_4)     '健診・保健指導提供ＩＤ
                    ' Detail 4 follows the same layout as detail 1.
                    JISYFDW(109, OUTCNT) = If(F5_J0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0011_4)).ToString("000000000000"))              '人
                    JISYFDW(110, OUTCNT) = If(F5_J0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0012_4)).ToString("000000000000"))              '人
                    JISYFDW(111, OUTCNT) = If(F5_J0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0013_4)).ToString("000000000000"))              '人
                    JISYFDW(112, OUTCNT) = If(F5_J0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0014_4)).ToString("000000000000"))              '人
                    JISYFDW(113, OUTCNT) = If(F5_J0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0015_4)).ToString("000000000000"))              '人
                    JISYFDW(114, OUTCNT) = If(F5_J0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(F5_J0017_4 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(F5_J0017_4 * 100000))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(F5_J0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0018_4)).ToString("000000000000"))              '円
                    JISYFDW(116, OUTCNT) = If(F5_J0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0019_4)).ToString("000000000000"))              '円

                    'ﾚｺｰﾄﾞ05	健診（再掲）	
                    JISYFDW(52, OUTCNT) = If(modString.LenB(F5_J0001_5) < 10, F5_J0001_5 & New String(" ", 10 - modString.LenB(F5_J0001_5)), F5_J0001_5)     '健診・保健指導提供ＩＤ
                    ' Detail 5 follows the same layout, taking its values from the t5 alias (DIV
                    ' 24).
                    JISYFDW(117, OUTCNT) = If(F5_J0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0011_5)).ToString("000000000000"))              '人
                    JISYFDW(118, OUTCNT) = If(F5_J0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0012_5)).ToString("000000000000"))              '人
                    JISYFDW(119, OUTCNT) = If(F5_J0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0013_5)).ToString("000000000000"))              '人
                    JISYFDW(120, OUTCNT) = If(F5_J0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0014_5)).ToString("000000000000"))              '人
                    JISYFDW(121, OUTCNT) = If(F5_J0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0015_5)).ToString("000000000000"))              '人
                    JISYFDW(122, OUTCNT) = If(F5_J0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(F5_J0017_5 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(F5_J0017_5 * 100000))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(F5_J0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0018_5)).ToString("000000000000"))              '円
                    JISYFDW(124, OUTCNT) = If(F5_J0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0019_5)).ToString("000000000000"))              '円

                    'ﾚｺｰﾄﾞ06	保健指導（再掲）	
                    JISYFDW(53, OUTCNT) = If(modString.LenB(F5_J0001_6) < 10, F5_J0001_6 & New String(" ", 10 - modString.LenB(F5_J0001_6)), F5_J0001_6)     '健診・保健指導提供ＩＤ
                    ' Detail 6 ends at field 132. This method writes nothing into fields 7 to 46,
                    ' 54 to 76 or 133 to 200 of the new column, so those keep the value they were
                    ' given by the ReDim.
                    JISYFDW(125, OUTCNT) = If(F5_J0011_6 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0011_6)).ToString("000000000000"))              '人
                    JISYFDW(126, OUTCNT) = If(F5_J0012_6 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0012_6)).ToString("000000000000"))              '人
                    JISYFDW(127, OUTCNT) = If(F5_J0013_6 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0013_6)).ToString("000000000000"))              '人
                    JISYFDW(128, OUTCNT) = If(F5_J0014_6 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0014_6)).ToString("000000000000"))              '人
                    JISYFDW(129, OUTCNT) = If(F5_J0015_6 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0015_6)).ToString("000000000000"))              '人
                    JISYFDW(130, OUTCNT) = If(F5_J0017_6 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(F5_J0017_6 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(F5_J0017_6 * 100000))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(F5_J0018_6 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0018_6)).ToString("000000000000"))              '円
                    JISYFDW(132, OUTCNT) = If(F5_J0019_6 >= 0, "0" & Math.Abs(Decimal.Parse(F5_J0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F5_J0019_6)).ToString("000000000000"))              '円

                End While
            End If
        Catch ex As Exception
            ' Any failure in the query or formatting steps is rethrown with the method name in
            ' front of the message, and the original exception is kept as InnerException. OUTCNT
            ' and JISYFDW keep any records already added by this call.
            Throw New Exception("DJOY07036F05 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so neither reader is left open whichever way the
            ' method exits.
            If rs2 IsNot Nothing Then rs2.Dispose()
            ' The readers are disposed here.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        ' Reached only when no exception was thrown.
        DJOY07036F05 = True
    End Function

    ''' <summary>
    ''' Wraps the value in single quotes and doubles any embedded quote; for example, ab'c becomes
    ''' 'ab''c'. Nothing is treated as an empty string and gives ''.
    ''' </summary>
    Private Shared Function ToSqlTextLiteral(ByVal value As String) As String
        Return "'" & If(value, "").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Accepts only an integer, with optional sign and surrounding white space, under the invariant
    ''' culture, and writes it back without leading zeros or a plus sign; for example, " +013 "
    ''' gives "13". Empty, non-numeric or out-of-range input throws instead of reaching the SQL.
    ''' </summary>
    Private Shared Function ToSqlNumberLiteral(ByVal value As String) As String
        Return Long.Parse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
