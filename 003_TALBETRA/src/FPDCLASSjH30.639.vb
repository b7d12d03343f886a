' Turns rows of JISY08F31D into fixed-width report records and stores them, one column per record,
' in the shared array JISYFDW, with OUTCNT holding the last column index. The caller gives a NENDO
' range, a TCD value and an optional HCD value. The outer query selects the DIV=1 rows that pass
' the master-table checks. For each of those rows, a second query joins the DIV 2 to 7 rows with
' the same NENDO, TCD and HCD, and a third query reads J0151 from JISY08F32D. Every numeric value
' is written as a sign character followed by at least twelve zero-padded digits, and each J0001
' text is space-padded to ten LenB units.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports CoreHelper.Extention


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Each call resets JISYFDW and OUTCNT before filling them, so earlier results are lost. The
    ''' database reader comes from dbj and the block lookup from Refer2. The only return statement
    ''' gives True, so a caller learns of failure only through the exception: any error inside the
    ''' Try is rethrown with "DJOY07034F01 " added in front of the message and the original kept as
    ''' the inner exception.
    ''' </summary>
    Function DJOY07034F01(ByVal g開始年度 As String, ByVal g終了年度 As String,
                         ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The outer reader stays open while the inner queries run for each of its rows, and it is
        ' closed only in the Finally block.
        Dim Rs As OdbcDataReader = Nothing
        ' A single inner reader is shared by both per-row queries. It is disposed before each
        ' reassignment, so at most one inner reader is open at a time, and the Finally block
        ' disposes whichever one is left.
        Dim Rs1 As OdbcDataReader = Nothing

        Dim sSqlStr1 As String = ""
        Dim sSqlStr2 As String = ""

        ' Starting at -1 means the first increment in the loop gives column 0. On return OUTCNT is
        ' the highest filled column, or -1 when no row qualified, so the record count is OUTCNT +
        ' 1.
        OUTCNT = -1

        ' Fields are indexed 0 to 200 in the first dimension and records in the second. The record
        ' index has to be the last dimension because ReDim Preserve can resize only the last
        ' dimension. This ReDim also clears everything from an earlier call.
        ReDim JISYFDW(200, 0)

        ' Each column gets a tb1_ alias, and the loop reads the values back by these alias names.
        sSqlStr1 = "Select "
        sSqlStr1 = sSqlStr1 & " tb1.NENDO As tb1_NENDO"
        sSqlStr1 = sSqlStr1 & ", tb1.TCD As tb1_TCD"
        sSqlStr1 = sSqlStr1 & ", tb1.HCD As tb1_HCD"
        sSqlStr1 = sSqlStr1 & ", tb1.NENDO  As tb1_NENDO "
        sSqlStr1 = sSqlStr1 & ", tb1.TCD  As tb1_TCD "
        ' The DIV=1 J0001 text goes to field 47, and the DIV=1 values J0011 to J0019 go to fields
        ' 77 to 85.
        sSqlStr1 = sSqlStr1 & ", tb1.J0001 As tb1_J0001"
        sSqlStr1 = sSqlStr1 & ", tb1.J0011 As tb1_J0011"
        sSqlStr1 = sSqlStr1 & ", tb1.J0012 As tb1_J0012"
        sSqlStr1 = sSqlStr1 & ", tb1.J0013 As tb1_J0013"
        sSqlStr1 = sSqlStr1 & ", tb1.J0014 As tb1_J0014"
        sSqlStr1 = sSqlStr1 & ", tb1.J0015 As tb1_J0015"
        sSqlStr1 = sSqlStr1 & ", tb1.J0016 As tb1_J0016"
        sSqlStr1 = sSqlStr1 & ", tb1.J0017 As tb1_J0017"
        sSqlStr1 = sSqlStr1 & ", tb1.J0018 As tb1_J0018"
        sSqlStr1 = sSqlStr1 & ", tb1.J0019 As tb1_J0019"
        sSqlStr1 = sSqlStr1 & ", tb1.HCD  As tb1_HCD "

        sSqlStr1 = sSqlStr1 & " from JISY08F31D As tb1 "

        ' An empty HCD argument selects every qualifying insurer under the TCD. Any other value
        ' narrows the result to one HCD. Apart from that the two branches use the same filters.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year texts are doubled, so O'X becomes O''X. The TCD goes
            ' through Val, so only a number reaches the SQL: "13" gives 13 and "" gives 0. Under
            ' standard SQL, a missing 報告マスタ row makes the scalar subquery null, so the row is
            ' dropped. HCD values 901 to 914 are excluded as text comparisons.
            sSqlStr1 = sSqlStr1 & " where " &
                       " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &  '年度
                       " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " &                                           '道府県
                       " and   tb1.DIV=1" &                                                                                     '1:速報値
                       " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &                    '保険者
                       " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &                        '報告書対象保険者かの判定
                       " and" &
                       "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " &
                       "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " &
                       "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The HCD also goes through Val and becomes a bare number, so "012" is compared as 12.
            sSqlStr1 = sSqlStr1 & " where " &
                       " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &  '年度
                       " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "  " &                                          '道府県
                       " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "  " &
                       " and   tb1.DIV=1" &                                                                                     '1:速報値
                       " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &                    '保険者
                       " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &                        '報告書対象保険者かの判定
                       " and" &
                       "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " &
                       "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " &
                       "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        Try

            ' Returns an OdbcDataReader over the qualifying DIV=1 rows. These rows set the order
            ' of the output columns.
            Rs = dbj.ExecuteSql2(sSqlStr1)
            ' When no row qualifies, the loop is skipped, OUTCNT stays at -1 and JISYFDW keeps its
            ' single empty column.
            If Rs.HasRows Then
                ' Each outer row produces exactly one output column, even when the inner queries
                ' find nothing.
                Do While Rs.Read()
                    '対象年度
                    Dim w対象年度 As Date = Rs("tb1_NENDO")


                    ' The self-join brings back all six later DIV rows for the current key as one
                    ' wide row. Aliases t1 to t6 fill the crk blocks 0–9 through 50–59 in that
                    ' order.
                    sSqlStr2 = ""
                    sSqlStr2 = sSqlStr2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,"
                    sSqlStr2 = sSqlStr2 & "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,"
                    sSqlStr2 = sSqlStr2 & "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,"
                    sSqlStr2 = sSqlStr2 & "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,"
                    sSqlStr2 = sSqlStr2 & "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,"
                    sSqlStr2 = sSqlStr2 & "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    sSqlStr2 = sSqlStr2 & " FROM JISY08F31D As t1,JISY08F31D As t2,JISY08F31D As t3,JISY08F31D As t4,JISY08F31D As t5,JISY08F31D As t6"
                    ' The key values come from the current outer row. TCD and HCD are inserted as
                    ' read, and NENDO is formatted as yyyy/MM/dd. In a .NET custom format the "/"
                    ' is replaced by the current culture's date separator.
                    sSqlStr2 = sSqlStr2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " &
                                       " t1.NENDO='" & w対象年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & Rs("tb1_TCD") & " AND t1.HCD=" & Rs("tb1_HCD")
                    ' These DIV literals evaluate to 2 through 7, so t1 reads the DIV=2 row and t6
                    ' reads the DIV=7 row. All six rows must exist: if any one is absent the inner
                    ' join returns nothing and all crk amount values keep "0".
                    sSqlStr2 = sSqlStr2 & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' The reader from the previous iteration is released before the new query is
                    ' assigned.
                    If Rs1 IsNot Nothing Then Rs1.Dispose()
                    Rs1 = dbj.ExecuteSql2(sSqlStr2)

                    ' There are 61 slots and index 60 is never used. Slot 10*(d-2)+k holds the
                    ' value for DIV d, where k is 0 for J0001 and 1 to 9 for J0011 to J0019. For
                    ' example, J0014 of the DIV=5 row sits at 10*3+4 = 34.
                    Dim crk(60) As String
                    ' The numeric slots are preset to "0" so that missing or null values still
                    ' format as zero. The J0001 slots 0, 10, 20, 30, 40 and 50 are left unset.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then crk(k0) = "0"
                    Next

                    ' Only the first joined row is read. If the join returned nothing, the preset
                    ' values stand.
                    If Rs1.HasRows AndAlso Rs1.Read() Then

                        ' The DIV=2 row, alias t1, fills slots 0 to 9. A null column keeps its
                        ' preset value.
                        If Not IsDBNull(Rs1("t1_J0001")) Then crk(0) = Rs1("t1_J0001")
                        If Not IsDBNull(Rs1("t1_J0011")) Then crk(1) = Rs1("t1_J0011")
                        If Not IsDBNull(Rs1("t1_J0012")) Then crk(2) = Rs1("t1_J0012")
                        If Not IsDBNull(Rs1("t1_J0013")) Then crk(3) = Rs1("t1_J0013")
                        If Not IsDBNull(Rs1("t1_J0014")) Then crk(4) = Rs1("t1_J0014")
                        If Not IsDBNull(Rs1("t1_J0015")) Then crk(5) = Rs1("t1_J0015")
                        If Not IsDBNull(Rs1("t1_J0016")) Then crk(6) = Rs1("t1_J0016")
                        If Not IsDBNull(Rs1("t1_J0017")) Then crk(7) = Rs1("t1_J0017")
                        If Not IsDBNull(Rs1("t1_J0018")) Then crk(8) = Rs1("t1_J0018")
                        If Not IsDBNull(Rs1("t1_J0019")) Then crk(9) = Rs1("t1_J0019")

                        ' The DIV=3 row, alias t2, fills slots 10 to 19.
                        If Not IsDBNull(Rs1("t2_J0001")) Then crk(10) = Rs1("t2_J0001")
                        If Not IsDBNull(Rs1("t2_J0011")) Then crk(11) = Rs1("t2_J0011")
                        If Not IsDBNull(Rs1("t2_J0012")) Then crk(12) = Rs1("t2_J0012")
                        If Not IsDBNull(Rs1("t2_J0013")) Then crk(13) = Rs1("t2_J0013")
                        If Not IsDBNull(Rs1("t2_J0014")) Then crk(14) = Rs1("t2_J0014")
                        If Not IsDBNull(Rs1("t2_J0015")) Then crk(15) = Rs1("t2_J0015")
                        If Not IsDBNull(Rs1("t2_J0016")) Then crk(16) = Rs1("t2_J0016")
                        If Not IsDBNull(Rs1("t2_J0017")) Then crk(17) = Rs1("t2_J0017")
                        If Not IsDBNull(Rs1("t2_J0018")) Then crk(18) = Rs1("t2_J0018")
                        If Not IsDBNull(Rs1("t2_J0019")) Then crk(19) = Rs1("t2_J0019")

                        ' The DIV=4 row, alias t3, fills slots 20 to 29.
                        If Not IsDBNull(Rs1("t3_J0001")) Then crk(20) = Rs1("t3_J0001")
                        If Not IsDBNull(Rs1("t3_J0011")) Then crk(21) = Rs1("t3_J0011")
                        If Not IsDBNull(Rs1("t3_J0012")) Then crk(22) = Rs1("t3_J0012")
                        If Not IsDBNull(Rs1("t3_J0013")) Then crk(23) = Rs1("t3_J0013")
                        If Not IsDBNull(Rs1("t3_J0014")) Then crk(24) = Rs1("t3_J0014")
                        If Not IsDBNull(Rs1("t3_J0015")) Then crk(25) = Rs1("t3_J0015")
                        If Not IsDBNull(Rs1("t3_J0016")) Then crk(26) = Rs1("t3_J0016")
                        If Not IsDBNull(Rs1("t3_J0017")) Then crk(27) = Rs1("t3_J0017")
                        If Not IsDBNull(Rs1("t3_J0018")) Then crk(28) = Rs1("t3_J0018")
                        If Not IsDBNull(Rs1("t3_J0019")) Then crk(29) = Rs1("t3_J0019")

                        ' The DIV=5 row, alias t4, fills slots 30 to 39.
                        If Not IsDBNull(Rs1("t4_J0001")) Then crk(30) = Rs1("t4_J0001")
                        If Not IsDBNull(Rs1("t4_J0011")) Then crk(31) = Rs1("t4_J0011")
                        If Not IsDBNull(Rs1("t4_J0012")) Then crk(32) = Rs1("t4_J0012")
                        If Not IsDBNull(Rs1("t4_J0013")) Then crk(33) = Rs1("t4_J0013")
                        If Not IsDBNull(Rs1("t4_J0014")) Then crk(34) = Rs1("t4_J0014")
                        If Not IsDBNull(Rs1("t4_J0015")) Then crk(35) = Rs1("t4_J0015")
                        If Not IsDBNull(Rs1("t4_J0016")) Then crk(36) = Rs1("t4_J0016")
                        If Not IsDBNull(Rs1("t4_J0017")) Then crk(37) = Rs1("t4_J0017")
                        If Not IsDBNull(Rs1("t4_J0018")) Then crk(38) = Rs1("t4_J0018")
                        If Not IsDBNull(Rs1("t4_J0019")) Then crk(39) = Rs1("t4_J0019")

                        ' The DIV=6 row, alias t5, fills slots 40 to 49.
                        If Not IsDBNull(Rs1("t5_J0001")) Then crk(40) = Rs1("t5_J0001")
                        If Not IsDBNull(Rs1("t5_J0011")) Then crk(41) = Rs1("t5_J0011")
                        If Not IsDBNull(Rs1("t5_J0012")) Then crk(42) = Rs1("t5_J0012")
                        If Not IsDBNull(Rs1("t5_J0013")) Then crk(43) = Rs1("t5_J0013")
                        If Not IsDBNull(Rs1("t5_J0014")) Then crk(44) = Rs1("t5_J0014")
                        If Not IsDBNull(Rs1("t5_J0015")) Then crk(45) = Rs1("t5_J0015")
                        If Not IsDBNull(Rs1("t5_J0016")) Then crk(46) = Rs1("t5_J0016")
                        If Not IsDBNull(Rs1("t5_J0017")) Then crk(47) = Rs1("t5_J0017")
                        If Not IsDBNull(Rs1("t5_J0018")) Then crk(48) = Rs1("t5_J0018")
                        If Not IsDBNull(Rs1("t5_J0019")) Then crk(49) = Rs1("t5_J0019")

                        ' The DIV=7 row, alias t6, fills slots 50 to 59.
                        If Not IsDBNull(Rs1("t6_J0001")) Then crk(50) = Rs1("t6_J0001")
                        If Not IsDBNull(Rs1("t6_J0011")) Then crk(51) = Rs1("t6_J0011")
                        If Not IsDBNull(Rs1("t6_J0012")) Then crk(52) = Rs1("t6_J0012")
                        If Not IsDBNull(Rs1("t6_J0013")) Then crk(53) = Rs1("t6_J0013")
                        If Not IsDBNull(Rs1("t6_J0014")) Then crk(54) = Rs1("t6_J0014")
                        If Not IsDBNull(Rs1("t6_J0015")) Then crk(55) = Rs1("t6_J0015")
                        If Not IsDBNull(Rs1("t6_J0016")) Then crk(56) = Rs1("t6_J0016")
                        If Not IsDBNull(Rs1("t6_J0017")) Then crk(57) = Rs1("t6_J0017")
                        If Not IsDBNull(Rs1("t6_J0018")) Then crk(58) = Rs1("t6_J0018")
                        If Not IsDBNull(Rs1("t6_J0019")) Then crk(59) = Rs1("t6_J0019")

                    End If

                    ' Uses the same NENDO, TCD and HCD key as the join, but against JISY08F32D.
                    ' The single value it returns becomes field 140.
                    sSqlStr2 = ""
                    sSqlStr2 = sSqlStr2 & "SELECT t1.J0151 As t1_J0151"
                    sSqlStr2 = sSqlStr2 & " FROM JISY08F32D As t1"
                    sSqlStr2 = sSqlStr2 & " WHERE " &
                                       " t1.NENDO='" & w対象年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & Rs("tb1_TCD") & " AND t1.HCD=" & Rs("tb1_HCD")
                    ' The join's reader is closed before this query replaces it.
                    If Rs1 IsNot Nothing Then Rs1.Dispose()
                    Rs1 = dbj.ExecuteSql2(sSqlStr2)

                    ' Of the two slots, only crl(0) is used. It stays "0" when no JISY08F32D row
                    ' exists or J0151 is null.
                    Dim crl(1) As String
                    crl(0) = "0"
                    ' Only the first row counts if several rows share the key.
                    If Rs1.HasRows AndAlso Rs1.Read() Then
                        If Not IsDBNull(Rs1("t1_J0151")) Then crl(0) = Rs1("t1_J0151")
                    End If

                    ' This value is converted with CDbl for field 140, so text that is not numeric
                    ' there raises an exception, which is then rethrown with the method prefix.
                    Dim crd As String = crl(0)

                    ' The suffix _n matches join alias tn, which is DIV n+1, and reads slot
                    ' 10*(n-1)+k. So wJ0001_1 to wJ0001_6 are slots 0, 10, 20, 30, 40 and 50.
                    Dim wJ0001_1 As String = crk(0)
                    Dim wJ0001_2 As String = crk(10)
                    Dim wJ0001_3 As String = crk(20)
                    Dim wJ0001_4 As String = crk(30)
                    Dim wJ0001_5 As String = crk(40)
                    Dim wJ0001_6 As String = crk(50)

                    ' For J0011 the offset k is 1, so the six stages read slots 1, 11, 21, 31, 41
                    ' and 51.
                    Dim wJ0011_1 As String = crk(1)
                    Dim wJ0011_2 As String = crk(11)
                    Dim wJ0011_3 As String = crk(21)
                    Dim wJ0011_4 As String = crk(31)
                    Dim wJ0011_5 As String = crk(41)
                    Dim wJ0011_6 As String = crk(51)

                    Dim wJ0012_1 As String = crk(2)
                    Dim wJ0012_2 As String = crk(12)
                    Dim wJ0012_3 As String = crk(22)
                    Dim wJ0012_4 As String = crk(32)
                    Dim wJ0012_5 As String = crk(42)
                    Dim wJ0012_6 As String = crk(52)

                    Dim wJ0013_1 As String = crk(3)
                    Dim wJ0013_2 As String = crk(13)
                    Dim wJ0013_3 As String = crk(23)
                    Dim wJ0013_4 As String = crk(33)
                    Dim wJ0013_5 As String = crk(43)
                    Dim wJ0013_6 As String = crk(53)

                    ' For J0014 the offset k is 4, so the six stages read slots 4, 14, 24, 34, 44
                    ' and 54.
                    Dim wJ0014_1 As String = crk(4)
                    Dim wJ0014_2 As String = crk(14)
                    Dim wJ0014_3 As String = crk(24)
                    Dim wJ0014_4 As String = crk(34)
                    Dim wJ0014_5 As String = crk(44)
                    Dim wJ0014_6 As String = crk(54)

                    Dim wJ0015_1 As String = crk(5)
                    Dim wJ0015_2 As String = crk(15)
                    Dim wJ0015_3 As String = crk(25)
                    Dim wJ0015_4 As String = crk(35)
                    Dim wJ0015_5 As String = crk(45)
                    Dim wJ0015_6 As String = crk(55)

                    Dim wJ0016_1 As String = crk(6)
                    Dim wJ0016_2 As String = crk(16)
                    Dim wJ0016_3 As String = crk(26)
                    Dim wJ0016_4 As String = crk(36)
                    Dim wJ0016_5 As String = crk(46)
                    Dim wJ0016_6 As String = crk(56)

                    ' For J0017 the offset k is 7. These are the values that get scaled by 100000
                    ' below.
                    Dim wJ0017_1 As String = crk(7)
                    Dim wJ0017_2 As String = crk(17)
                    Dim wJ0017_3 As String = crk(27)
                    Dim wJ0017_4 As String = crk(37)
                    Dim wJ0017_5 As String = crk(47)
                    Dim wJ0017_6 As String = crk(57)

                    Dim wJ0018_1 As String = crk(8)
                    Dim wJ0018_2 As String = crk(18)
                    Dim wJ0018_3 As String = crk(28)
                    Dim wJ0018_4 As String = crk(38)
                    Dim wJ0018_5 As String = crk(48)
                    Dim wJ0018_6 As String = crk(58)

                    ' For J0019 the offset k is 9, the last in each block, so the six stages read
                    ' slots 9, 19, 29, 39, 49 and 59.
                    Dim wJ0019_1 As String = crk(9)
                    Dim wJ0019_2 As String = crk(19)
                    Dim wJ0019_3 As String = crk(29)
                    Dim wJ0019_4 As String = crk(39)
                    Dim wJ0019_5 As String = crk(49)
                    Dim wJ0019_6 As String = crk(59)

                    ' OUTCNT now points at the column this outer row will fill.
                    OUTCNT = OUTCNT + 1

                    ' Preserve keeps the columns already filled and adds one column for this row,
                    ' always with field indexes 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The NENDO value's text is parsed and shortened to a two-digit year, so a
                    ' NENDO in 2023 gives "23".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(Rs("tb1_NENDO")).ToString("yy")
                    ' Val followed by "00" gives at least two digits, so 5 becomes "05". Longer
                    ' values are kept whole.
                    JISYFDW(1, OUTCNT) = Val(Rs("tb1_TCD")).ToString("00")
                    ' With format "000", 12 becomes "012" and 7 becomes "007".
                    JISYFDW(2, OUTCNT) = Val(Rs("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"                                                       '1（速報）
                    ' This is the run date, not NENDO, so repeated runs give different values in
                    ' this field.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")                          '【集計日】
                    ' The lookup is keyed by HCD and TCD. Val turns non-numeric text into 0, and
                    ' format "0" writes a single character for values 0–9.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Rs("tb1_HCD") & " and TCD=" & Rs("tb1_TCD"))).ToString("0")              '保険者ブロック
                    ' Field 6 is fixed filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' The J0151 value is multiplied by 100000000, then written as a sign character
                    ' ("-" or "0") and the absolute value padded to twelve digits. For example,
                    ' "0.5" gives 50000000, which becomes "0000050000000", and "-1.25" gives
                    ' "-000125000000". Zero padding sets a minimum width only, so a scaled
                    ' magnitude of 10^12 or more produces more digits.
                    JISYFDW(140, OUTCNT) = If(CDbl(crd) < 0, "-" & Math.Abs(Decimal.Parse(CDbl(crd) * 100000000)).ToString("000000000000"),
                                 "0" & Math.Abs(Decimal.Parse(CDbl(crd) * 100000000)).ToString("000000000000"))

                    ' The DIV=1 J0001 text is padded on the right with spaces until LenB reaches
                    ' 10. A value that already measures 10 or more is kept whole and not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(Rs("tb1_J0001")) < 10, Rs("tb1_J0001") & New String(" ", 10 - LenB(Rs("tb1_J0001"))),
                                 Rs("tb1_J0001"))

                    ' Fields 77 to 85 share one pattern: "0" for zero or positive and "-" for
                    ' negative, followed by the absolute value padded to twelve digits, with any
                    ' fraction rounded by the format. For example, -345 becomes "-000000000345"
                    ' and 0 becomes "0000000000000".
                    JISYFDW(77, OUTCNT) = If(Rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0011"))).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(Rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0012"))).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(Rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0013"))).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(Rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0014"))).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(Rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0015"))).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(Rs("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0016"))).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0016"))).ToString("000000000000"))
                    ' Of the nine values, only J0017 is scaled by 100000 before formatting. For
                    ' example, 1.5 becomes 150000, written "0000000150000".
                    JISYFDW(83, OUTCNT) = If(Rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0017") * 100000)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 and J0019 are formatted unscaled, the same way as J0011 to J0016.
                    JISYFDW(84, OUTCNT) = If(Rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0018"))).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(Rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0019"))).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0019"))).ToString("000000000000"))

                    '---------------------------------------------------------------------------
                    '2段目
                    '---------------------------------------------------------------------------

                    JISYFDW(48, OUTCNT) = If(LenB(wJ0001_1) < 10, wJ0001_1 & New String(" ", 10 - LenB(wJ0001_1)),
                                 wJ0001_1)

                    ' Stage s uses fields 77+9*(s-1) to 85+9*(s-1) for its numbers and field 46+s
                    ' for its text. Here s=2 is the DIV=2 row, so the numbers go to 86–94 and the
                    ' text to 48. Comparing the text with 0 converts it to a number, and the
                    ' preset "0" gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(wJ0011_1 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_1)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0011_1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wJ0012_1 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_1)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0012_1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wJ0013_1 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_1)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0013_1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wJ0014_1 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_1)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0014_1)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wJ0015_1 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_1)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0015_1)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wJ0016_1 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0016_1)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0016_1)).ToString("000000000000"))
                    ' The same 100000 scaling applies to J0017 at every stage, here the DIV=2
                    ' value.
                    JISYFDW(92, OUTCNT) = If(wJ0017_1 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_1 * 100000)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0017_1 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wJ0018_1 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_1)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0018_1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wJ0019_1 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_1)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0019_1)).ToString("000000000000"))

                    '---------------------------------------------------------------------------
                    '3段目
                    '---------------------------------------------------------------------------

                    JISYFDW(49, OUTCNT) = If(LenB(wJ0001_2) < 10, wJ0001_2 & New String(" ", 10 - LenB(wJ0001_2)),
                                 wJ0001_2)

                    ' Stage 3 is the DIV=3 row, with its numbers in fields 95 to 103 and its text
                    ' in field 49.
                    JISYFDW(95, OUTCNT) = If(wJ0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_2)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0011_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wJ0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_2)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0012_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wJ0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_2)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0013_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wJ0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_2)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0014_2)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wJ0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_2)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0015_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wJ0016_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0016_2)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0016_2)).ToString("000000000000"))
                    ' The DIV=3 J0017 value is scaled by 100000, as in the other stages.
                    JISYFDW(101, OUTCNT) = If(wJ0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_2 * 100000)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0017_2 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(wJ0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_2)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0018_2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(wJ0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_2)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0019_2)).ToString("000000000000"))

                    '---------------------------------------------------------------------------
                    '4段目
                    '---------------------------------------------------------------------------

                    JISYFDW(50, OUTCNT) = If(LenB(wJ0001_3) < 10, wJ0001_3 & New String(" ", 10 - LenB(wJ0001_3)),
                                 wJ0001_3)

                    ' Stage 4 is the DIV=4 row. By 77+9*3 = 104, its numbers go to fields 104 to
                    ' 112, and its text goes to field 50.
                    JISYFDW(104, OUTCNT) = If(wJ0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_3)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0011_3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(wJ0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_3)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0012_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(wJ0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_3)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0013_3)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(wJ0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_3)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0014_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(wJ0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_3)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0015_3)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(wJ0016_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0016_3)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0016_3)).ToString("000000000000"))
                    ' The DIV=4 J0017 value is scaled by 100000.
                    JISYFDW(110, OUTCNT) = If(wJ0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_3 * 100000)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0017_3 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(wJ0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_3)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0018_3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(wJ0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_3)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0019_3)).ToString("000000000000"))


                    '---------------------------------------------------------------------------
                    '5段目
                    '---------------------------------------------------------------------------

                    JISYFDW(51, OUTCNT) = If(LenB(wJ0001_4) < 10, wJ0001_4 & New String(" ", 10 - LenB(wJ0001_4)),
                                 wJ0001_4)

                    ' Stage 5 is the DIV=5 row, with its numbers in fields 113 to 121 and its text
                    ' in field 51.
                    JISYFDW(113, OUTCNT) = If(wJ0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_4)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0011_4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(wJ0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_4)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0012_4)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(wJ0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_4)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0013_4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(wJ0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_4)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0014_4)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(wJ0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_4)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0015_4)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(wJ0016_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0016_4)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0016_4)).ToString("000000000000"))
                    ' The DIV=5 J0017 value is scaled by 100000.
                    JISYFDW(119, OUTCNT) = If(wJ0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_4 * 100000)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0017_4 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(wJ0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_4)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0018_4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(wJ0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_4)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0019_4)).ToString("000000000000"))

                    '---------------------------------------------------------------------------
                    '6段目
                    '---------------------------------------------------------------------------

                    JISYFDW(52, OUTCNT) = If(LenB(wJ0001_5) < 10, wJ0001_5 & New String(" ", 10 - LenB(wJ0001_5)),
                                 wJ0001_5)

                    ' Stage 6 is the DIV=6 row, with its numbers in fields 122 to 130 and its text
                    ' in field 52.
                    JISYFDW(122, OUTCNT) = If(wJ0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_5)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0011_5)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(wJ0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_5)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0012_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(wJ0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_5)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0013_5)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(wJ0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_5)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0014_5)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(wJ0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_5)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0015_5)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(wJ0016_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0016_5)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0016_5)).ToString("000000000000"))
                    ' The DIV=6 J0017 value is scaled by 100000.
                    JISYFDW(128, OUTCNT) = If(wJ0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_5 * 100000)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0017_5 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(wJ0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_5)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0018_5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(wJ0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_5)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0019_5)).ToString("000000000000"))

                    '---------------------------------------------------------------------------
                    '7段目
                    '---------------------------------------------------------------------------

                    JISYFDW(53, OUTCNT) = If(LenB(wJ0001_6) < 10, wJ0001_6 & New String(" ", 10 - LenB(wJ0001_6)),
                                 wJ0001_6)

                    ' Stage 7 is the DIV=7 row, with its numbers in fields 131 to 139 and its text
                    ' in field 53. It ends just before field 140, which was set from J0151
                    ' earlier.
                    JISYFDW(131, OUTCNT) = If(wJ0011_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_6)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0011_6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(wJ0012_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_6)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0012_6)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(wJ0013_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_6)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0013_6)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(wJ0014_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_6)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0014_6)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(wJ0015_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_6)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0015_6)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(wJ0016_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0016_6)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0016_6)).ToString("000000000000"))
                    ' The DIV=7 J0017 value is scaled by 100000.
                    JISYFDW(137, OUTCNT) = If(wJ0017_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_6 * 100000)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0017_6 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(wJ0018_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_6)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0018_6)).ToString("000000000000"))
                    ' Once this field is written, the code has assigned fields 0–6, 47–53 and
                    ' 77–140 of this column, and leaves the others unset.
                    JISYFDW(139, OUTCNT) = If(wJ0019_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_6)).ToString("000000000000"),
                                 "-" & Math.Abs(Decimal.Parse(wJ0019_6)).ToString("000000000000"))


                Loop
            End If
            ' Jumping to a label outside the Try still runs the Finally block first, so both
            ' readers are released on success too.
            GoTo LAST_LINE
        Catch ex As Exception
            ' The original exception is kept as InnerException, so its stack trace is not lost.
            Throw New Exception("DJOY07034F01 " & ex.Message, ex)
        Finally
            ' This runs on every exit. Rs1 is still Nothing if the outer query returned no rows,
            ' which is why it is checked first.
            If Rs1 IsNot Nothing Then Rs1.Dispose()
            If Not Rs Is Nothing Then
                Rs.Dispose()
            End If
        End Try

LAST_LINE:
        ' Reached only when nothing threw an exception. The results are in JISYFDW and OUTCNT, not
        ' in this return value.
        Return True

    End Function


End Class
