' Builds the type "05" output records for one prefecture over a range of years: every insurer in
' that prefecture, or only one if an insurer number is given. For each qualifying DIV 19 row of
' JISY08F211, a second query fetches the six breakdown rows for the same year, prefecture and
' insurer. Their values are staged in YOTEI_Title and then written into one new column of the
' two-dimensional JISYFDW array, beside the main row's own values. Each column holds header
' fields, space-padded name fields and signed 13-character amount fields. OUTCNT and JISYFDW are
' declared outside this method and are never reset here, so each call appends to whatever earlier
' calls left. A failure reaches the caller as a rethrown exception, not as a False result.
Option Explicit On
Option Strict Off

Imports System
Imports System.IO.StreamWriter
Imports System.Data.Odbc
Imports System.Math
Imports System.Text.Encoding
Imports System.Text.UTF8Encoding
Imports Microsoft.VisualBasic
Imports System.IO.Compression


Partial Public Class FPDCLASSjH30

    '[FPD用データ作成]２０１８．０７．２７　勤務医用
    Public Function DJOY08032F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the filtered main rows. It stays open for the whole loop while Rs1 is
        ' reopened once per row.
        Dim Rs As OdbcDataReader = Nothing
        ' Reader for the breakdown join. It is reused across loop iterations, so it is disposed
        ' before each reopen and once more in Finally.
        Dim Rs1 As OdbcDataReader = Nothing
        ' Filter query for the main rows, built once before the loop.
        Dim strSQL As String = ""   'SQL
        ' Breakdown query, rebuilt from scratch for every main row.
        Dim ALLSQL As String = ""

        ' The select list reads the key columns plus the main row's text and amount columns. J0001
        ' feeds the padded name in slot 47; J0011 to J0015 and J0017 to J0019 feed slots 77 to 84.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        ' The key columns appear a second time under the same aliases. Reads by alias, such as
        ' Rs("tb1_NENDO"), get the same value either way, since both copies come from one column.
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & " from JISY08F211 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise HCD is pinned
        ' as well. Both branches apply the same rules: DIV 19 only, the insurer must exist in
        ' 保険者マスタ for the same prefecture, its 報告マスタ J_FPD flag must be 1, and HCD 901 to 914 are
        ' excluded. The year bounds are quoted with any embedded quote doubled. The prefecture and
        ' insurer numbers pass through Val, which keeps only the leading number: "013" gives 13
        ' and empty text gives 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '２０１７年度から，政令，中核市，指定都市すべてアンケート項目がなくなるため追記，２０１７．０８．０４　修正
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and   tb1.DIV=19 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                    "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' " & _
                    "and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' " & _
                    "and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' " & _
                    "and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " & _
                    "and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            '２０１７年度から，政令，中核市，指定都市すべてアンケート項目がなくなるため追記，２０１７．０８．０４　修正
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.DIV=19 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                    "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' " & _
                    "and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' " & _
                    "and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' " & _
                    "and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " & _
                    "and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Every normal exit replaces this with True at the end, including when no row matched. On
        ' failure the Catch below rethrows instead of returning.
        DJOY08032F05 = False

        'テーブルデータ読込
        Try

            ' Runs the filter query; each row returned is one matching DIV 19 record, handled in
            ' turn by the loop below.
            Rs = dbj.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped and nothing is appended, and the method
            ' still returns True.
            If Rs.HasRows Then
                Do Until Rs.Read = False

                    Dim t各年度 As DateTime

                    ' With Option Strict Off, NENDO converts implicitly to DateTime. It is used
                    ' below to address the breakdown rows of the same year.
                    t各年度 = Rs("tb1_NENDO")

                    ALLSQL = ""
                    ALLSQL = ALLSQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ALLSQL = ALLSQL & " FROM JISY08F211 As t1,JISY08F211 As t2,JISY08F211 As t3,JISY08F211 As t4,JISY08F211 As t5,JISY08F211 As t6"
                    ' The breakdown rows are tied to the main row by NENDO, TCD and HCD. NENDO is
                    ' written as a yyyy/MM/dd literal, whose slash is the current culture's date
                    ' separator. TCD and HCD go in unquoted, exactly as read from the main row.
                    ALLSQL = ALLSQL & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & _
                              " t1.NENDO='" & t各年度.ToString("yyyy/MM/dd") & "'" & _
                              " AND t1.TCD=" & Rs("tb1_TCD") & _
                              " AND t1.HCD=" & Rs("tb1_HCD")
                    ' Each breakdown is a row of the same table with DIV 20 to 25 (01+19 through
                    ' 06+19), beside the main row at DIV 19. The self-join yields a row only when
                    ' all six DIV rows exist for that year, prefecture and insurer, so one missing
                    ' breakdown leaves every YOTEI_Title amount slot at "0".
                    ALLSQL = ALLSQL & " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"


                    ' Closes the reader from the previous iteration before a new one is opened.
                    ' Without this, each main row would leave one more reader open until the
                    ' Finally block.
                    If Rs1 IsNot Nothing Then Rs1.Dispose()
                    Rs1 = dbj.ExecuteSql2(ALLSQL)

                    ' Staging array with ten slots per breakdown row. Slot 10*(r-1) holds J0001
                    ' and slots 10*(r-1)+1 to 10*(r-1)+9 hold J0011 to J0019, where r runs from 1
                    ' for t1 to 6 for t6.
                    Dim YOTEI_Title(60) As String
                    ' Amount slots start at "0", so a missing join row or a NULL column still
                    ' formats as zero. The J0001 slots (0, 10, 20, 30, 40, 50) are skipped by the
                    ' Mod test and stay Nothing unless the join supplies a value.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then YOTEI_Title(k0) = "0"
                    Next
                    ' Only the first joined row is read. If the join returns nothing, the defaults
                    ' set above stand for all six rows.
                    If Rs1.HasRows AndAlso Rs1.Read() Then
                        ' Each non-NULL column replaces its default, and under Option Strict Off
                        ' the value is converted to String on assignment. For example, t3_J0015
                        ' goes to slot 20+5 = 25 and t6_J0019 to slot 50+9 = 59.
                        If IsDBNull(Rs1("t1_J0001")) <> True Then YOTEI_Title(0) = Rs1("t1_J0001")
                        If IsDBNull(Rs1("t1_J0011")) <> True Then YOTEI_Title(1) = Rs1("t1_J0011")
                        If IsDBNull(Rs1("t1_J0012")) <> True Then YOTEI_Title(2) = Rs1("t1_J0012")
                        If IsDBNull(Rs1("t1_J0013")) <> True Then YOTEI_Title(3) = Rs1("t1_J0013")
                        If IsDBNull(Rs1("t1_J0014")) <> True Then YOTEI_Title(4) = Rs1("t1_J0014")
                        If IsDBNull(Rs1("t1_J0015")) <> True Then YOTEI_Title(5) = Rs1("t1_J0015")
                        If IsDBNull(Rs1("t1_J0016")) <> True Then YOTEI_Title(6) = Rs1("t1_J0016")
                        If IsDBNull(Rs1("t1_J0017")) <> True Then YOTEI_Title(7) = Rs1("t1_J0017")
                        If IsDBNull(Rs1("t1_J0018")) <> True Then YOTEI_Title(8) = Rs1("t1_J0018")
                        If IsDBNull(Rs1("t1_J0019")) <> True Then YOTEI_Title(9) = Rs1("t1_J0019")
                        If IsDBNull(Rs1("t2_J0001")) <> True Then YOTEI_Title(10) = Rs1("t2_J0001")
                        If IsDBNull(Rs1("t2_J0011")) <> True Then YOTEI_Title(11) = Rs1("t2_J0011")
                        If IsDBNull(Rs1("t2_J0012")) <> True Then YOTEI_Title(12) = Rs1("t2_J0012")
                        If IsDBNull(Rs1("t2_J0013")) <> True Then YOTEI_Title(13) = Rs1("t2_J0013")
                        If IsDBNull(Rs1("t2_J0014")) <> True Then YOTEI_Title(14) = Rs1("t2_J0014")
                        If IsDBNull(Rs1("t2_J0015")) <> True Then YOTEI_Title(15) = Rs1("t2_J0015")
                        If IsDBNull(Rs1("t2_J0016")) <> True Then YOTEI_Title(16) = Rs1("t2_J0016")
                        If IsDBNull(Rs1("t2_J0017")) <> True Then YOTEI_Title(17) = Rs1("t2_J0017")
                        If IsDBNull(Rs1("t2_J0018")) <> True Then YOTEI_Title(18) = Rs1("t2_J0018")
                        If IsDBNull(Rs1("t2_J0019")) <> True Then YOTEI_Title(19) = Rs1("t2_J0019")
                        If IsDBNull(Rs1("t3_J0001")) <> True Then YOTEI_Title(20) = Rs1("t3_J0001")
                        If IsDBNull(Rs1("t3_J0011")) <> True Then YOTEI_Title(21) = Rs1("t3_J0011")
                        If IsDBNull(Rs1("t3_J0012")) <> True Then YOTEI_Title(22) = Rs1("t3_J0012")
                        If IsDBNull(Rs1("t3_J0013")) <> True Then YOTEI_Title(23) = Rs1("t3_J0013")
                        If IsDBNull(Rs1("t3_J0014")) <> True Then YOTEI_Title(24) = Rs1("t3_J0014")
                        If IsDBNull(Rs1("t3_J0015")) <> True Then YOTEI_Title(25) = Rs1("t3_J0015")
                        If IsDBNull(Rs1("t3_J0016")) <> True Then YOTEI_Title(26) = Rs1("t3_J0016")
                        If IsDBNull(Rs1("t3_J0017")) <> True Then YOTEI_Title(27) = Rs1("t3_J0017")
                        If IsDBNull(Rs1("t3_J0018")) <> True Then YOTEI_Title(28) = Rs1("t3_J0018")
                        If IsDBNull(Rs1("t3_J0019")) <> True Then YOTEI_Title(29) = Rs1("t3_J0019")
                        If IsDBNull(Rs1("t4_J0001")) <> True Then YOTEI_Title(30) = Rs1("t4_J0001")
                        If IsDBNull(Rs1("t4_J0011")) <> True Then YOTEI_Title(31) = Rs1("t4_J0011")
                        If IsDBNull(Rs1("t4_J0012")) <> True Then YOTEI_Title(32) = Rs1("t4_J0012")
                        If IsDBNull(Rs1("t4_J0013")) <> True Then YOTEI_Title(33) = Rs1("t4_J0013")
                        If IsDBNull(Rs1("t4_J0014")) <> True Then YOTEI_Title(34) = Rs1("t4_J0014")
                        If IsDBNull(Rs1("t4_J0015")) <> True Then YOTEI_Title(35) = Rs1("t4_J0015")
                        If IsDBNull(Rs1("t4_J0016")) <> True Then YOTEI_Title(36) = Rs1("t4_J0016")
                        If IsDBNull(Rs1("t4_J0017")) <> True Then YOTEI_Title(37) = Rs1("t4_J0017")
                        If IsDBNull(Rs1("t4_J0018")) <> True Then YOTEI_Title(38) = Rs1("t4_J0018")
                        If IsDBNull(Rs1("t4_J0019")) <> True Then YOTEI_Title(39) = Rs1("t4_J0019")
                        If IsDBNull(Rs1("t5_J0001")) <> True Then YOTEI_Title(40) = Rs1("t5_J0001")
                        If IsDBNull(Rs1("t5_J0011")) <> True Then YOTEI_Title(41) = Rs1("t5_J0011")
                        If IsDBNull(Rs1("t5_J0012")) <> True Then YOTEI_Title(42) = Rs1("t5_J0012")
                        If IsDBNull(Rs1("t5_J0013")) <> True Then YOTEI_Title(43) = Rs1("t5_J0013")
                        If IsDBNull(Rs1("t5_J0014")) <> True Then YOTEI_Title(44) = Rs1("t5_J0014")
                        If IsDBNull(Rs1("t5_J0015")) <> True Then YOTEI_Title(45) = Rs1("t5_J0015")
                        If IsDBNull(Rs1("t5_J0016")) <> True Then YOTEI_Title(46) = Rs1("t5_J0016")
                        If IsDBNull(Rs1("t5_J0017")) <> True Then YOTEI_Title(47) = Rs1("t5_J0017")
                        If IsDBNull(Rs1("t5_J0018")) <> True Then YOTEI_Title(48) = Rs1("t5_J0018")
                        If IsDBNull(Rs1("t5_J0019")) <> True Then YOTEI_Title(49) = Rs1("t5_J0019")
                        If IsDBNull(Rs1("t6_J0001")) <> True Then YOTEI_Title(50) = Rs1("t6_J0001")
                        If IsDBNull(Rs1("t6_J0011")) <> True Then YOTEI_Title(51) = Rs1("t6_J0011")
                        If IsDBNull(Rs1("t6_J0012")) <> True Then YOTEI_Title(52) = Rs1("t6_J0012")
                        If IsDBNull(Rs1("t6_J0013")) <> True Then YOTEI_Title(53) = Rs1("t6_J0013")
                        If IsDBNull(Rs1("t6_J0014")) <> True Then YOTEI_Title(54) = Rs1("t6_J0014")
                        If IsDBNull(Rs1("t6_J0015")) <> True Then YOTEI_Title(55) = Rs1("t6_J0015")
                        If IsDBNull(Rs1("t6_J0016")) <> True Then YOTEI_Title(56) = Rs1("t6_J0016")
                        If IsDBNull(Rs1("t6_J0017")) <> True Then YOTEI_Title(57) = Rs1("t6_J0017")
                        If IsDBNull(Rs1("t6_J0018")) <> True Then YOTEI_Title(58) = Rs1("t6_J0018")
                        If IsDBNull(Rs1("t6_J0019")) <> True Then YOTEI_Title(59) = Rs1("t6_J0019")
                    End If

                    ' Unpacks the staging array into one variable per breakdown row and column.
                    ' Prefix tt04 is t1 through tt09 for t6, so ttNN_J00xx is
                    ' YOTEI_Title(10*(NN-4) + offset), with offset 0 for J0001 and 1 to 9 for
                    ' J0011 to J0019. For example, tt07_J0014 is slot 30+4 = 34.
                    Dim tt04_J0001 As String = YOTEI_Title(0)
                    Dim tt05_J0001 As String = YOTEI_Title(10)
                    Dim tt06_J0001 As String = YOTEI_Title(20)
                    Dim tt07_J0001 As String = YOTEI_Title(30)
                    Dim tt08_J0001 As String = YOTEI_Title(40)
                    Dim tt09_J0001 As String = YOTEI_Title(50)

                    Dim tt04_J0011 As String = YOTEI_Title(1)
                    Dim tt05_J0011 As String = YOTEI_Title(11)
                    Dim tt06_J0011 As String = YOTEI_Title(21)
                    Dim tt07_J0011 As String = YOTEI_Title(31)
                    Dim tt08_J0011 As String = YOTEI_Title(41)
                    Dim tt09_J0011 As String = YOTEI_Title(51)

                    Dim tt04_J0012 As String = YOTEI_Title(2)
                    Dim tt05_J0012 As String = YOTEI_Title(12)
                    Dim tt06_J0012 As String = YOTEI_Title(22)
                    Dim tt07_J0012 As String = YOTEI_Title(32)
                    Dim tt08_J0012 As String = YOTEI_Title(42)
                    Dim tt09_J0012 As String = YOTEI_Title(52)

                    Dim tt04_J0013 As String = YOTEI_Title(3)
                    Dim tt05_J0013 As String = YOTEI_Title(13)
                    Dim tt06_J0013 As String = YOTEI_Title(23)
                    Dim tt07_J0013 As String = YOTEI_Title(33)
                    Dim tt08_J0013 As String = YOTEI_Title(43)
                    Dim tt09_J0013 As String = YOTEI_Title(53)

                    Dim tt04_J0014 As String = YOTEI_Title(4)
                    Dim tt05_J0014 As String = YOTEI_Title(14)
                    Dim tt06_J0014 As String = YOTEI_Title(24)
                    Dim tt07_J0014 As String = YOTEI_Title(34)
                    Dim tt08_J0014 As String = YOTEI_Title(44)
                    Dim tt09_J0014 As String = YOTEI_Title(54)

                    Dim tt04_J0015 As String = YOTEI_Title(5)
                    Dim tt05_J0015 As String = YOTEI_Title(15)
                    Dim tt06_J0015 As String = YOTEI_Title(25)
                    Dim tt07_J0015 As String = YOTEI_Title(35)
                    Dim tt08_J0015 As String = YOTEI_Title(45)
                    Dim tt09_J0015 As String = YOTEI_Title(55)

                    Dim tt04_J0016 As String = YOTEI_Title(6)
                    Dim tt05_J0016 As String = YOTEI_Title(16)
                    Dim tt06_J0016 As String = YOTEI_Title(26)
                    Dim tt07_J0016 As String = YOTEI_Title(36)
                    Dim tt08_J0016 As String = YOTEI_Title(46)
                    Dim tt09_J0016 As String = YOTEI_Title(56)

                    Dim tt04_J0017 As String = YOTEI_Title(7)
                    Dim tt05_J0017 As String = YOTEI_Title(17)
                    Dim tt06_J0017 As String = YOTEI_Title(27)
                    Dim tt07_J0017 As String = YOTEI_Title(37)
                    Dim tt08_J0017 As String = YOTEI_Title(47)
                    Dim tt09_J0017 As String = YOTEI_Title(57)

                    Dim tt04_J0018 As String = YOTEI_Title(8)
                    Dim tt05_J0018 As String = YOTEI_Title(18)
                    Dim tt06_J0018 As String = YOTEI_Title(28)
                    Dim tt07_J0018 As String = YOTEI_Title(38)
                    Dim tt08_J0018 As String = YOTEI_Title(48)
                    Dim tt09_J0018 As String = YOTEI_Title(58)

                    Dim tt04_J0019 As String = YOTEI_Title(9)
                    Dim tt05_J0019 As String = YOTEI_Title(19)
                    Dim tt06_J0019 As String = YOTEI_Title(29)
                    Dim tt07_J0019 As String = YOTEI_Title(39)
                    Dim tt08_J0019 As String = YOTEI_Title(49)
                    Dim tt09_J0019 As String = YOTEI_Title(59)

                    ' Each main row adds exactly one record. Records appended before an exception
                    ' stay in JISYFDW, and OUTCNT keeps counting them.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the field dimension
                    ' stays at 201 slots (0 to 200) and OUTCNT selects the record. With OUTCNT at
                    ' 0 on entry, the first record lands in column 1.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The "yy" format keeps only the last two digits of the year in NENDO.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(Rs("tb1_NENDO")).ToString("yy")               ''--- 年度(西暦区分)
                    ' The prefecture number is zero-padded to two digits (7 gives "07"), and the
                    ' insurer number on the next line to three digits (5 gives "005").
                    JISYFDW(1, OUTCNT) = Val(Rs("tb1_TCD")).ToString("00")                            ''--- 都道府県番号(西暦区分)
                    JISYFDW(2, OUTCNT) = Val(Rs("tb1_HCD")).ToString("000")                           ''--- 保険者番号(西暦区分)
                    ' The record number is the constant "05" for every record this method writes.
                    JISYFDW(3, OUTCNT) = "05"                                                         ''--- レコードNo(西暦区分)
                    ' Extraction date is the local date, formatted as yyMMdd, at the moment each
                    ' record is written.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                ''--- 抽出年月日
                    ' The insurer kind is the DIV column of 保険者マスタ for this insurer and
                    ' prefecture, looked up through Refer2. The result is read with Val and
                    ' written without padding, so a value of 3 gives "3".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Rs("tb1_HCD") & " and TCD=" & Rs("tb1_TCD"))).ToString("0")     ''--- 保険者区分(西暦区分)
                    ' Fills slot 6 with 84 spaces; nothing else goes in this slot.
                    JISYFDW(6, OUTCNT) = Space(84)                                                    ''--- 予備
                    ' Slots 47 to 53 hold the seven J0001 names: 47 for the main row, 48 to 53 for
                    ' t1 to t6. Slots 77 to 132 hold eight amounts per row, at 77+8k to 84+8k for
                    ' row k (k=0 for the main row, 1 to 6 for the breakdowns). Slots 7 to 46, 54
                    ' to 76 and 133 to 200 are not written here. A name shorter than 10 by LenB is
                    ' padded with spaces; a longer one passes through at full length.
                    JISYFDW(47, OUTCNT) = If(LenB(Rs("tb1_J0001")) < 10, Rs("tb1_J0001") & Space(10 - LenB(Rs("tb1_J0001"))), Rs("tb1_J0001"))
                    ' Signed 13-character amount: a "0" or "-" sign character followed by the
                    ' absolute value in 12 zero-padded digits. 1234 gives "0000000001234" and -56
                    ' gives "-000000000056". The format has no decimal places, so any fraction is
                    ' rounded off.
                    JISYFDW(77, OUTCNT) = If(Rs("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(Rs("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Rs("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(Rs("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(Rs("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Rs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(Rs("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(Rs("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(Rs("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(Rs("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(Rs("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(Rs("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Rs("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, which keeps five decimal places
                    ' as whole digits. For example, 0.5 gives 50000 and the field "0000000050000",
                    ' and 0.12 gives "0000000012000". The sign test uses the unscaled value, which
                    ' has the same sign.
                    JISYFDW(82, OUTCNT) = If(Rs("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(Rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(Rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(Rs("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(Rs("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Rs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(Rs("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(Rs("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Rs("tb1_J0019"))).ToString("000000000000"))
                    ' The breakdown rows repeat the main-row layout, using the staged strings.
                    ' Under Option Strict Off, the >= 0 test and the *100000 scaling first convert
                    ' the string to a number, so the default "0" yields "0000000000000".
                    JISYFDW(48, OUTCNT) = If(LenB(tt04_J0001) < 10, tt04_J0001 & Space(10 - LenB(tt04_J0001)), tt04_J0001)
                    ' A missing breakdown value is written as zero. Decimal.Parse throws on text,
                    ' and the Catch then ends the whole run rather than skipping this insurer.
                    JISYFDW(85, OUTCNT) = If(tt04_J0011 >= 0, "0" & Abs(Decimal.Parse(tt04_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt04_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(tt04_J0012 >= 0, "0" & Abs(Decimal.Parse(tt04_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt04_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(tt04_J0013 >= 0, "0" & Abs(Decimal.Parse(tt04_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt04_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(tt04_J0014 >= 0, "0" & Abs(Decimal.Parse(tt04_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt04_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(tt04_J0015 >= 0, "0" & Abs(Decimal.Parse(tt04_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt04_J0015)).ToString("000000000000"))
                    ' Same 100000 scaling of J0017 as in the main row: a tt04 value of "0.25"
                    ' becomes 25000, giving "0000000025000".
                    JISYFDW(90, OUTCNT) = If(tt04_J0017 >= 0, "0" & Abs(Decimal.Parse(tt04_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt04_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(tt04_J0018 >= 0, "0" & Abs(Decimal.Parse(tt04_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt04_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(tt04_J0019 >= 0, "0" & Abs(Decimal.Parse(tt04_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt04_J0019)).ToString("000000000000"))
                    ' t2 row: name in slot 49, amounts in 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(tt05_J0001) < 10, tt05_J0001 & Space(10 - LenB(tt05_J0001)), tt05_J0001)
                    JISYFDW(93, OUTCNT) = If(tt05_J0011 >= 0, "0" & Abs(Decimal.Parse(tt05_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt05_J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(tt05_J0012 >= 0, "0" & Abs(Decimal.Parse(tt05_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt05_J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(tt05_J0013 >= 0, "0" & Abs(Decimal.Parse(tt05_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt05_J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(tt05_J0014 >= 0, "0" & Abs(Decimal.Parse(tt05_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt05_J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(tt05_J0015 >= 0, "0" & Abs(Decimal.Parse(tt05_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt05_J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(tt05_J0017 >= 0, "0" & Abs(Decimal.Parse(tt05_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt05_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(tt05_J0018 >= 0, "0" & Abs(Decimal.Parse(tt05_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt05_J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(tt05_J0019 >= 0, "0" & Abs(Decimal.Parse(tt05_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt05_J0019)).ToString("000000000000"))
                    ' t3 row: name in slot 50, amounts in 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(tt06_J0001) < 10, tt06_J0001 & Space(10 - LenB(tt06_J0001)), tt06_J0001)
                    JISYFDW(101, OUTCNT) = If(tt06_J0011 >= 0, "0" & Abs(Decimal.Parse(tt06_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt06_J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(tt06_J0012 >= 0, "0" & Abs(Decimal.Parse(tt06_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt06_J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(tt06_J0013 >= 0, "0" & Abs(Decimal.Parse(tt06_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt06_J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(tt06_J0014 >= 0, "0" & Abs(Decimal.Parse(tt06_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt06_J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(tt06_J0015 >= 0, "0" & Abs(Decimal.Parse(tt06_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt06_J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(tt06_J0017 >= 0, "0" & Abs(Decimal.Parse(tt06_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt06_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(tt06_J0018 >= 0, "0" & Abs(Decimal.Parse(tt06_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt06_J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(tt06_J0019 >= 0, "0" & Abs(Decimal.Parse(tt06_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt06_J0019)).ToString("000000000000"))
                    ' t4 row: name in slot 51, amounts in 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(tt07_J0001) < 10, tt07_J0001 & Space(10 - LenB(tt07_J0001)), tt07_J0001)
                    JISYFDW(109, OUTCNT) = If(tt07_J0011 >= 0, "0" & Abs(Decimal.Parse(tt07_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt07_J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(tt07_J0012 >= 0, "0" & Abs(Decimal.Parse(tt07_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt07_J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(tt07_J0013 >= 0, "0" & Abs(Decimal.Parse(tt07_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt07_J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(tt07_J0014 >= 0, "0" & Abs(Decimal.Parse(tt07_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt07_J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(tt07_J0015 >= 0, "0" & Abs(Decimal.Parse(tt07_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt07_J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(tt07_J0017 >= 0, "0" & Abs(Decimal.Parse(tt07_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt07_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(tt07_J0018 >= 0, "0" & Abs(Decimal.Parse(tt07_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt07_J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(tt07_J0019 >= 0, "0" & Abs(Decimal.Parse(tt07_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt07_J0019)).ToString("000000000000"))
                    ' t5 row: name in slot 52, amounts in 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(tt08_J0001) < 10, tt08_J0001 & Space(10 - LenB(tt08_J0001)), tt08_J0001)
                    JISYFDW(117, OUTCNT) = If(tt08_J0011 >= 0, "0" & Abs(Decimal.Parse(tt08_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt08_J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(tt08_J0012 >= 0, "0" & Abs(Decimal.Parse(tt08_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt08_J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(tt08_J0013 >= 0, "0" & Abs(Decimal.Parse(tt08_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt08_J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(tt08_J0014 >= 0, "0" & Abs(Decimal.Parse(tt08_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt08_J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(tt08_J0015 >= 0, "0" & Abs(Decimal.Parse(tt08_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt08_J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(tt08_J0017 >= 0, "0" & Abs(Decimal.Parse(tt08_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt08_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(tt08_J0018 >= 0, "0" & Abs(Decimal.Parse(tt08_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt08_J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(tt08_J0019 >= 0, "0" & Abs(Decimal.Parse(tt08_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt08_J0019)).ToString("000000000000"))
                    ' t6 row: name in slot 53, amounts in 125 to 132, the highest slot this method
                    ' fills.
                    JISYFDW(53, OUTCNT) = If(LenB(tt09_J0001) < 10, tt09_J0001 & Space(10 - LenB(tt09_J0001)), tt09_J0001)
                    JISYFDW(125, OUTCNT) = If(tt09_J0011 >= 0, "0" & Abs(Decimal.Parse(tt09_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt09_J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(tt09_J0012 >= 0, "0" & Abs(Decimal.Parse(tt09_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt09_J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(tt09_J0013 >= 0, "0" & Abs(Decimal.Parse(tt09_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt09_J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(tt09_J0014 >= 0, "0" & Abs(Decimal.Parse(tt09_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt09_J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(tt09_J0015 >= 0, "0" & Abs(Decimal.Parse(tt09_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt09_J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(tt09_J0017 >= 0, "0" & Abs(Decimal.Parse(tt09_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt09_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(tt09_J0018 >= 0, "0" & Abs(Decimal.Parse(tt09_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt09_J0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(tt09_J0019 >= 0, "0" & Abs(Decimal.Parse(tt09_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(tt09_J0019)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception

            ' Rethrows with the method name prefixed to the message and the original exception
            ' kept as InnerException. The Finally block still runs before the exception leaves the
            ' method.
            Throw New Exception("DJOY08032F05 " & ex.Message, ex)
        Finally
            ' Disposes the last breakdown reader and then the outer reader, on both normal and
            ' failed exits.
            If Rs1 IsNot Nothing Then Rs1.Dispose()
            If Rs IsNot Nothing Then Rs.Dispose()

        End Try

        ' Reached only when the Try block finished without an exception, whether or not any record
        ' was appended.
        DJOY08032F05 = True
    End Function
End Class
