' Builds fixed-layout output records for one category KBN from table JISY08KF721 and appends them
' to the shared two-dimensional array JISYFDW, one record per main row found. A first query picks
' the main rows (DIV 23) for a year range and a prefecture, with an optional single insurer. For
' each main row, a second query returns the six sub-category rows DIV 24 to 29 that share its
' NENDO, TCD, HCD and KBN as one joined row. Their labels and amounts pass through the array DBV
' and the MyMAGIA locals into fields 48 to 53 and 86 to 139, next to the header fields and the
' main row's own fields. The shared counter OUTCNT is only ever raised, and the last bound of
' JISYFDW is set to exactly OUTCNT, so the two must be in step before the call; calls made one
' after another keep appending.
Imports TALBETRA.CmnMod
Imports TALBETRA.FPDCLASS
Imports System.Data.Odbc
Imports TALBETRA.FPDCLASSjH30


Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Appends one record to JISYFDW for each insurer-year that passes the filters, starting after
    ''' the current OUTCNT. It returns True when done, including when nothing matches. On any error
    ''' it rethrows with the method name prefixed, so it never returns False.
    ''' </summary>
    Public Function DJOY070211F05(g開始年度 As String, g終了年度 As String, gKBN As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader over the main rows. It is declared before the Try and starts as Nothing, so the
        ' Finally block can test it and dispose of it even when the first query throws.
        Dim DRChks1 As OdbcDataReader = Nothing
        ' Reader for the current main row's sub-category query only. The loop disposes of the
        ' previous one before each new query, and the Finally block disposes of whatever the last
        ' pass left open.
        Dim DRChk1 As OdbcDataReader = Nothing

        ' Main query text. The year bounds and KBN go inside quotes with each single quote
        ' doubled, so a value such as O'X stays one literal. The prefecture and insurer codes pass
        ' through Val, so only a number is inserted: Val("13a") gives 13, and a code with no
        ' leading digits gives 0.
        Dim SSQL As String = ""
        ' Sub-category query text, rebuilt on every pass from the current main row's NENDO, TCD,
        ' HCD and KBN.
        Dim SSQLChk1 As String = ""

        'Select
        SSQL = "Select "
        ' J0001 is the label and J0011 to J0019 are the nine amounts of the main category row.
        ' They fill record fields 47 and 77 to 85.
        SSQL = SSQL & " tb1.NENDO As tb1_NENDO"
        ' TCD and HCD are read from the main row three times: for the sub-category key, for header
        ' fields 1 and 2, and for the Refer2 criteria.
        SSQL = SSQL & ", tb1.TCD As tb1_TCD"
        ' HCD is also part of the criteria string handed to Refer2 when field 5 is built.
        SSQL = SSQL & ", tb1.HCD As tb1_HCD"
        SSQL = SSQL & ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0019 map in order to fields 77 to 85, so J001n lands in field 76 + n. For
        ' example, J0015 goes to field 81. Each value is compared with 0 and parsed with
        ' Decimal.Parse when the record is written.
        SSQL = SSQL & ", tb1.J0011 As tb1_J0011"
        SSQL = SSQL & ", tb1.J0012 As tb1_J0012"
        SSQL = SSQL & ", tb1.J0013 As tb1_J0013"
        SSQL = SSQL & ", tb1.J0014 As tb1_J0014"
        SSQL = SSQL & ", tb1.J0015 As tb1_J0015"
        SSQL = SSQL & ", tb1.J0016 As tb1_J0016"
        ' J0017 is the only main-row amount that is scaled by 100000 before it is formatted, into
        ' field 83.
        SSQL = SSQL & ", tb1.J0017 As tb1_J0017"
        SSQL = SSQL & ", tb1.J0018 As tb1_J0018"
        SSQL = SSQL & ", tb1.J0019 As tb1_J0019"
        SSQL = SSQL & ", tb1.NENDO  As tb1_NENDO "
        SSQL = SSQL & ", tb1.TCD  As tb1_TCD "
        SSQL = SSQL & ", tb1.HCD  As tb1_HCD "
        ' KBN is read so that the sub-category query can match the same category as the main row.
        SSQL = SSQL & ", tb1.KBN  As tb1_KBN "

        'Kara
        SSQL = SSQL & " from JISY08KF721 As tb1 "

        'は報告しない
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer code, every insurer of the prefecture is selected. A row is kept
            ' only if all of these hold:
            SSQL = SSQL & " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                        & "  and   tb1.DIV=23" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                        & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filters as above, plus HCD equal to Val of the insurer code, so only that one
            ' insurer is read.
            SSQL = SSQL & " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                        & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                        & "   and   tb1.DIV=23" _
                         & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                         & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                         & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                         & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If


        ' Any error leaves through the rethrow below, so the caller sees either True or an
        ' exception.
        DJOY070211F05 = False

        ' The query, the loop and every conversion sit inside the Try. Any failure ends the method
        ' through the Catch below. Records appended before the failure stay in JISYFDW, and OUTCNT
        ' keeps its raised value. A failure after the resize leaves the newest record only partly
        ' filled.
        Try


            ' The main reader stays open for the whole loop. Each sub-category query runs while it
            ' is positioned on a row, and that row's fields are read again afterwards when the
            ' record is written.
            DRChks1 = dbj.ExecuteSql2(SSQL)
            ' With no matching rows nothing is appended, OUTCNT stays the same, and the function
            ' still returns True.
            If DRChks1.HasRows Then
                ' Each main row read adds exactly one record, whether or not its sub-category
                ' query finds a row.
                While DRChks1.Read()
                    ' Declared inside the loop, but assigned on every pass before it is used, so
                    ' it always holds the current row's NENDO.
                    Dim SsDATE As Date
                    ' NENDO has to convert to a Date here. It becomes part of the key for the
                    ' sub-category query.
                    SsDATE = DRChks1("tb1_NENDO")

                    ' Cleared first, so this row's query does not start with the previous row's
                    ' text.
                    SSQLChk1 = ""
                    ' Sixty columns, ten per alias: J0001 and J0011 to J0019 of t1 to t6, each
                    ' aliased as tN_column. The reads that fill DBV use exactly these aliases, so
                    ' an alias renamed here must be renamed there too.
                    SSQLChk1 = SSQLChk1 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The same table appears six times, once per sub-category. The WHERE clause
                    ' below ties the six copies to one key.
                    SSQLChk1 = SSQLChk1 & " FROM JISY08KF721 As t1,JISY08KF721 As t2,JISY08KF721 As t3,JISY08KF721 As t4,JISY08KF721 As t5,JISY08KF721 As t6"

                    ' The "/" in "yyyy/MM/dd" is the current culture's date separator. The NENDO
                    ' literal built below therefore follows the culture the code runs under. It
                    ' has to match the way the database compares NENDO with a string.
                    SSQLChk1 = SSQLChk1 _
                            & " WHERE t1.NENDO = t2.NENDO " _
                            & "AND t1.TCD   = t2.TCD " _
                            & "AND t1.HCD   = t2.HCD " _
                            & "AND t1.KBN = t2.KBN " _
                            & "AND t1.NENDO = t3.NENDO " _
                            & "AND t1.TCD   = t3.TCD " _
                            & "AND t1.HCD   = t3.HCD " _
                            & "AND t1.KBN = t3.KBN " _
                            & "AND t1.NENDO = t4.NENDO " _
                            & "AND t1.TCD   = t4.TCD " _
                            & "AND t1.HCD   = t4.HCD " _
                            & "AND t1.KBN = t4.KBN " _
                            & "AND t1.NENDO = t5.NENDO " _
                            & "AND t1.TCD   = t5.TCD " _
                            & "AND t1.HCD   = t5.HCD " _
                            & "AND t1.KBN = t5.KBN " _
                            & "AND t1.NENDO = t6.NENDO " _
                            & "AND t1.TCD   = t6.TCD " _
                            & "AND t1.HCD   = t6.HCD " _
                            & "AND t1.KBN = t6.KBN " _
                            & "AND  t1.NENDO='" & SsDATE.ToString("yyyy/MM/dd") _
                            & "' AND t1.TCD=" & DRChks1("tb1_TCD") _
                            & " AND t1.HCD=" & DRChks1("tb1_HCD") _
                            & " AND t1.KBN   = '" & DRChks1("tb1_KBN") & "'"


                    ' The database evaluates 01+23 as 24, and so on, so t1 to t6 are the six
                    ' sub-category rows DIV 24 to 29 that belong to the main row DIV 23. The joins
                    ' above give all six the same NENDO, TCD, HCD and KBN. Because the joins are
                    ' inner, a single missing sub-category row makes the whole query return no
                    ' row.
                    SSQLChk1 = SSQLChk1 & " AND t1.DIV=01+23 AND t2.DIV=02+23 AND t3.DIV=03+23 AND t4.DIV=04+23 AND t5.DIV=05+23 AND t6.DIV=06+23"


                    ' Releases the previous main row's reader before a new one takes its place. On
                    ' the first pass DRChk1 is still Nothing, so nothing is disposed.
                    If DRChk1 IsNot Nothing Then DRChk1.Dispose()
                    ' The reader returned here is used right below and stays open until the next
                    ' pass or the Finally block.
                    DRChk1 = dbj.ExecuteSql2(SSQLChk1)
                    ' Only indices 0 to 59 are filled. The entry is 10 × (sub-category − 1) +
                    ' column position, where J0001 is position 0 and J0011 to J0019 are positions
                    ' 1 to 9. For example, t4_J0013 goes to DBV(33). The array is declared inside
                    ' the loop, so no value carries over from the previous insurer-year.
                    Dim DBV(60) As String
                    ' Only amount slots get the "0" seed. The label slots 0, 10, 20, 30, 40 and 50
                    ' and the J0017 slots 7, 17, 27, 37, 47 and 57 are not in this list, so they
                    ' stay Nothing unless the query supplies a value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        DBV(k) = "0"
                    Next

                    ' If this query returns no row, or one of its columns is NULL, the matching
                    ' DBV amount entry stays "0" and is written as zero. Only the
                    ' first row is read. Any further rows for the same key are ignored.
                    If DRChk1.HasRows AndAlso DRChk1.Read() Then

                        ' Sub-category 1, alias t1 with DIV 24, fills DBV 0 to 9. Each non-null
                        ' value is turned into a String by the assignment.
                        If IsDBNull(DRChk1("t1_J0001")) = False Then
                            ' DBV(0) becomes MyMAGIA00121 and ends up padded in label field 48.
                            DBV(0) = DRChk1("t1_J0001")
                        End If
                        If IsDBNull(DRChk1("t1_J0011")) = False Then
                            ' DBV(1) becomes MyMAGIA00131 and ends up in field 86.
                            DBV(1) = DRChk1("t1_J0011")
                        End If
                        If IsDBNull(DRChk1("t1_J0012")) = False Then
                            DBV(2) = DRChk1("t1_J0012")
                        End If
                        If IsDBNull(DRChk1("t1_J0013")) = False Then
                            DBV(3) = DRChk1("t1_J0013")
                        End If
                        If IsDBNull(DRChk1("t1_J0014")) = False Then
                            DBV(4) = DRChk1("t1_J0014")
                        End If
                        If IsDBNull(DRChk1("t1_J0015")) = False Then
                            DBV(5) = DRChk1("t1_J0015")
                        End If
                        If IsDBNull(DRChk1("t1_J0016")) = False Then
                            DBV(6) = DRChk1("t1_J0016")
                        End If
                        If IsDBNull(DRChk1("t1_J0017")) = False Then
                            ' DBV(7) has no seed, so a NULL J0017 in t1 leaves it Nothing rather
                            ' than "0".
                            DBV(7) = DRChk1("t1_J0017")
                        End If
                        If IsDBNull(DRChk1("t1_J0018")) = False Then
                            DBV(8) = DRChk1("t1_J0018")
                        End If
                        If IsDBNull(DRChk1("t1_J0019")) = False Then
                            DBV(9) = DRChk1("t1_J0019")
                        End If


                        ' Sub-category 2, alias t2 with DIV 25, fills DBV 10 to 19.
                        If IsDBNull(DRChk1("t2_J0001")) = False Then
                            ' DBV(10) becomes MyMAGIA00122 and label field 49.
                            DBV(10) = DRChk1("t2_J0001")
                        End If
                        If IsDBNull(DRChk1("t2_J0011")) = False Then
                            DBV(11) = DRChk1("t2_J0011")
                        End If
                        If IsDBNull(DRChk1("t2_J0012")) = False Then
                            DBV(12) = DRChk1("t2_J0012")
                        End If
                        If IsDBNull(DRChk1("t2_J0013")) = False Then
                            DBV(13) = DRChk1("t2_J0013")
                        End If
                        If IsDBNull(DRChk1("t2_J0014")) = False Then
                            DBV(14) = DRChk1("t2_J0014")
                        End If
                        If IsDBNull(DRChk1("t2_J0015")) = False Then
                            DBV(15) = DRChk1("t2_J0015")
                        End If
                        If IsDBNull(DRChk1("t2_J0016")) = False Then
                            DBV(16) = DRChk1("t2_J0016")
                        End If
                        If IsDBNull(DRChk1("t2_J0017")) = False Then
                            ' DBV(17) is sub-category 2's J0017 slot. It has no seed and later
                            ' feeds the scaled field 101.
                            DBV(17) = DRChk1("t2_J0017")
                        End If
                        If IsDBNull(DRChk1("t2_J0018")) = False Then
                            DBV(18) = DRChk1("t2_J0018")
                        End If
                        If IsDBNull(DRChk1("t2_J0019")) = False Then
                            DBV(19) = DRChk1("t2_J0019")
                        End If

                        ' Sub-category 3, alias t3 with DIV 26, fills DBV 20 to 29.
                        If IsDBNull(DRChk1("t3_J0001")) = False Then
                            ' DBV(20) becomes MyMAGIA00123 and label field 50.
                            DBV(20) = DRChk1("t3_J0001")
                        End If
                        If IsDBNull(DRChk1("t3_J0011")) = False Then
                            DBV(21) = DRChk1("t3_J0011")
                        End If
                        If IsDBNull(DRChk1("t3_J0012")) = False Then
                            DBV(22) = DRChk1("t3_J0012")
                        End If
                        If IsDBNull(DRChk1("t3_J0013")) = False Then
                            DBV(23) = DRChk1("t3_J0013")
                        End If
                        If IsDBNull(DRChk1("t3_J0014")) = False Then
                            DBV(24) = DRChk1("t3_J0014")
                        End If
                        If IsDBNull(DRChk1("t3_J0015")) = False Then
                            DBV(25) = DRChk1("t3_J0015")
                        End If
                        If IsDBNull(DRChk1("t3_J0016")) = False Then
                            DBV(26) = DRChk1("t3_J0016")
                        End If
                        If IsDBNull(DRChk1("t3_J0017")) = False Then
                            DBV(27) = DRChk1("t3_J0017")
                        End If
                        If IsDBNull(DRChk1("t3_J0018")) = False Then
                            DBV(28) = DRChk1("t3_J0018")
                        End If
                        If IsDBNull(DRChk1("t3_J0019")) = False Then
                            DBV(29) = DRChk1("t3_J0019")
                        End If

                        ' Sub-category 4, alias t4 with DIV 27, fills DBV 30 to 39.
                        If IsDBNull(DRChk1("t4_J0001")) = False Then
                            ' DBV(30) becomes MyMAGIA00124 and label field 51.
                            DBV(30) = DRChk1("t4_J0001")
                        End If
                        If IsDBNull(DRChk1("t4_J0011")) = False Then
                            DBV(31) = DRChk1("t4_J0011")
                        End If
                        If IsDBNull(DRChk1("t4_J0012")) = False Then
                            DBV(32) = DRChk1("t4_J0012")
                        End If
                        If IsDBNull(DRChk1("t4_J0013")) = False Then
                            DBV(33) = DRChk1("t4_J0013")
                        End If
                        If IsDBNull(DRChk1("t4_J0014")) = False Then
                            DBV(34) = DRChk1("t4_J0014")
                        End If
                        If IsDBNull(DRChk1("t4_J0015")) = False Then
                            DBV(35) = DRChk1("t4_J0015")
                        End If
                        If IsDBNull(DRChk1("t4_J0016")) = False Then
                            DBV(36) = DRChk1("t4_J0016")
                        End If
                        If IsDBNull(DRChk1("t4_J0017")) = False Then
                            DBV(37) = DRChk1("t4_J0017")
                        End If
                        If IsDBNull(DRChk1("t4_J0018")) = False Then
                            DBV(38) = DRChk1("t4_J0018")
                        End If
                        If IsDBNull(DRChk1("t4_J0019")) = False Then
                            DBV(39) = DRChk1("t4_J0019")
                        End If


                        ' Sub-category 5, alias t5 with DIV 28, fills DBV 40 to 49.
                        If IsDBNull(DRChk1("t5_J0001")) = False Then
                            ' DBV(40) becomes MyMAGIA00125 and label field 52.
                            DBV(40) = DRChk1("t5_J0001")
                        End If
                        If IsDBNull(DRChk1("t5_J0011")) = False Then
                            DBV(41) = DRChk1("t5_J0011")
                        End If
                        If IsDBNull(DRChk1("t5_J0012")) = False Then
                            DBV(42) = DRChk1("t5_J0012")
                        End If
                        If IsDBNull(DRChk1("t5_J0013")) = False Then
                            DBV(43) = DRChk1("t5_J0013")
                        End If
                        If IsDBNull(DRChk1("t5_J0014")) = False Then
                            DBV(44) = DRChk1("t5_J0014")
                        End If
                        If IsDBNull(DRChk1("t5_J0015")) = False Then
                            DBV(45) = DRChk1("t5_J0015")
                        End If
                        If IsDBNull(DRChk1("t5_J0016")) = False Then
                            DBV(46) = DRChk1("t5_J0016")
                        End If
                        If IsDBNull(DRChk1("t5_J0017")) = False Then
                            DBV(47) = DRChk1("t5_J0017")
                        End If
                        If IsDBNull(DRChk1("t5_J0018")) = False Then
                            DBV(48) = DRChk1("t5_J0018")
                        End If
                        If IsDBNull(DRChk1("t5_J0019")) = False Then
                            DBV(49) = DRChk1("t5_J0019")
                        End If

                        ' Sub-category 6, alias t6 with DIV 29, fills DBV 50 to 59.
                        If IsDBNull(DRChk1("t6_J0001")) = False Then
                            ' DBV(50) becomes MyMAGIA00126 and label field 53.
                            DBV(50) = DRChk1("t6_J0001")
                        End If
                        If IsDBNull(DRChk1("t6_J0011")) = False Then
                            DBV(51) = DRChk1("t6_J0011")
                        End If
                        If IsDBNull(DRChk1("t6_J0012")) = False Then
                            DBV(52) = DRChk1("t6_J0012")
                        End If
                        If IsDBNull(DRChk1("t6_J0013")) = False Then
                            DBV(53) = DRChk1("t6_J0013")
                        End If
                        If IsDBNull(DRChk1("t6_J0014")) = False Then
                            DBV(54) = DRChk1("t6_J0014")
                        End If
                        If IsDBNull(DRChk1("t6_J0015")) = False Then
                            DBV(55) = DRChk1("t6_J0015")
                        End If
                        If IsDBNull(DRChk1("t6_J0016")) = False Then
                            DBV(56) = DRChk1("t6_J0016")
                        End If
                        If IsDBNull(DRChk1("t6_J0017")) = False Then
                            DBV(57) = DRChk1("t6_J0017")
                        End If
                        If IsDBNull(DRChk1("t6_J0018")) = False Then
                            DBV(58) = DRChk1("t6_J0018")
                        End If
                        If IsDBNull(DRChk1("t6_J0019")) = False Then
                            DBV(59) = DRChk1("t6_J0019")
                        End If
                    End If


                    ' The names follow a pattern. The two digits before the last run from 12 to 21
                    ' for column positions 0 to 9. The last digit is the sub-category, 1 to 6. For
                    ' example, MyMAGIA00153 is DBV(23), which is J0013 of t3.
                    Dim MyMAGIA00121 As String = DBV(0)
                    ' MyMAGIA00121 to MyMAGIA00126 are the six labels, one per sub-category. They
                    ' go to fields 48 to 53 in that order.
                    Dim MyMAGIA00122 As String = DBV(10)
                    Dim MyMAGIA00123 As String = DBV(20)
                    Dim MyMAGIA00124 As String = DBV(30)
                    Dim MyMAGIA00125 As String = DBV(40)
                    Dim MyMAGIA00126 As String = DBV(50)
                    ' MyMAGIA00131 to MyMAGIA00136 hold J0011 of each sub-category. They feed the
                    ' first amount of every block: fields 86, 95, 104, 113, 122 and 131.
                    Dim MyMAGIA00131 As String = DBV(1)
                    Dim MyMAGIA00132 As String = DBV(11)
                    Dim MyMAGIA00133 As String = DBV(21)
                    Dim MyMAGIA00134 As String = DBV(31)
                    Dim MyMAGIA00135 As String = DBV(41)
                    Dim MyMAGIA00136 As String = DBV(51)
                    Dim MyMAGIA00141 As String = DBV(2)
                    Dim MyMAGIA00142 As String = DBV(12)
                    Dim MyMAGIA00143 As String = DBV(22)
                    Dim MyMAGIA00144 As String = DBV(32)
                    Dim MyMAGIA00145 As String = DBV(42)
                    Dim MyMAGIA00146 As String = DBV(52)
                    Dim MyMAGIA00151 As String = DBV(3)
                    Dim MyMAGIA00152 As String = DBV(13)
                    Dim MyMAGIA00153 As String = DBV(23)
                    Dim MyMAGIA00154 As String = DBV(33)
                    Dim MyMAGIA00155 As String = DBV(43)
                    Dim MyMAGIA00156 As String = DBV(53)
                    Dim MyMAGIA00161 As String = DBV(4)
                    Dim MyMAGIA00162 As String = DBV(14)
                    Dim MyMAGIA00163 As String = DBV(24)
                    Dim MyMAGIA00164 As String = DBV(34)
                    Dim MyMAGIA00165 As String = DBV(44)
                    Dim MyMAGIA00166 As String = DBV(54)
                    Dim MyMAGIA00171 As String = DBV(5)
                    Dim MyMAGIA00172 As String = DBV(15)
                    Dim MyMAGIA00173 As String = DBV(25)
                    Dim MyMAGIA00174 As String = DBV(35)
                    Dim MyMAGIA00175 As String = DBV(45)
                    Dim MyMAGIA00176 As String = DBV(55)
                    Dim MyMAGIA00181 As String = DBV(6)
                    Dim MyMAGIA00182 As String = DBV(16)
                    Dim MyMAGIA00183 As String = DBV(26)
                    Dim MyMAGIA00184 As String = DBV(36)
                    Dim MyMAGIA00185 As String = DBV(46)
                    Dim MyMAGIA00186 As String = DBV(56)
                    ' MyMAGIA00191 to MyMAGIA00196 hold J0017 of each sub-category. They feed the
                    ' scaled fields 92, 101, 110, 119, 128 and 137.
                    Dim MyMAGIA00191 As String = DBV(7)
                    Dim MyMAGIA00192 As String = DBV(17)
                    Dim MyMAGIA00193 As String = DBV(27)
                    Dim MyMAGIA00194 As String = DBV(37)
                    Dim MyMAGIA00195 As String = DBV(47)
                    Dim MyMAGIA00196 As String = DBV(57)
                    Dim MyMAGIA00201 As String = DBV(8)
                    Dim MyMAGIA00202 As String = DBV(18)
                    Dim MyMAGIA00203 As String = DBV(28)
                    Dim MyMAGIA00204 As String = DBV(38)
                    Dim MyMAGIA00205 As String = DBV(48)
                    Dim MyMAGIA00206 As String = DBV(58)
                    ' MyMAGIA00211 to MyMAGIA00216 hold J0019, the last amount of each block:
                    ' fields 94, 103, 112, 121, 130 and 139.
                    Dim MyMAGIA00211 As String = DBV(9)
                    Dim MyMAGIA00212 As String = DBV(19)
                    Dim MyMAGIA00213 As String = DBV(29)
                    Dim MyMAGIA00214 As String = DBV(39)
                    Dim MyMAGIA00215 As String = DBV(49)
                    Dim MyMAGIA00216 As String = DBV(59)

                    ' OUTCNT is raised before it is used, so each record lands at the new last
                    ' index and earlier records keep their place. ReDim Preserve can only change
                    ' the last bound. The first bound must therefore stay 200 everywhere JISYFDW
                    ' is resized.
                    OUTCNT = OUTCNT + 1
                    ' The new column OUTCNT starts with default elements. This method writes only
                    ' fields 0 to 6, 47 to 53 and 77 to 139 of it, so fields 7 to 46, 54 to 76 and
                    ' 140 to 200 keep their defaults unless other code fills them.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' The header holds the two-digit year of NENDO, the prefecture code in 2
                    ' digits and the insurer code in 3 digits. For example, HCD 7 becomes "007".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(DRChks1("tb1_NENDO")).ToString("yy")
                    ' Val followed by "00" pads the prefecture code, so TCD 1 gives "01". A code
                    ' of 100 or more prints all its digits and is not cut.
                    JISYFDW(1, OUTCNT) = Val(DRChks1("tb1_TCD")).ToString("00")
                    ' A code of 1000 or more prints all four digits and is not cut to three.
                    JISYFDW(2, OUTCNT) = Val(DRChks1("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "05" in every record this method writes.
                    JISYFDW(3, OUTCNT) = "05"
                    ' The creation date is today's date, so the same data produces a different
                    ' record on a different day.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' If Refer2 returns an empty or non-numeric value, Val makes it 0 and the
                    ' field is written as "0". A value of 10 or more prints two digits and shifts
                    ' the rest of the record.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DRChks1("tb1_HCD") & " and TCD=" & DRChks1("tb1_TCD"))).ToString("0")

                    ' Field 6 is 84 spaces of filler that keep the record at its fixed width.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    'CSV出力
                    JISYFDW(47, OUTCNT) = If(LenB(DRChks1("tb1_J0001")) < 10, DRChks1("tb1_J0001") & New String(" ", 10 - LenB(DRChks1("tb1_J0001"))), DRChks1("tb1_J0001"))
                    ' Each amount takes 13 characters: a sign slot and the absolute value in
                    ' twelve digits. The sign slot is "0" for zero or positive and "-" for
                    ' negative. For example, 1234 gives "0000000001234" and −1234 gives
                    ' "-000000001234". The digit format rounds a fractional value to whole units.
                    ' An absolute value of 10^12 or more prints more than twelve digits and widens
                    ' the record.
                    JISYFDW(77, OUTCNT) = If(DRChks1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0011"))).ToString("000000000000"))
                    ' J0012 goes to field 78. Like every amount, it is tested for sign on its raw
                    ' value, and its absolute value is then formatted, so the sign appears only in
                    ' the first slot.
                    JISYFDW(78, OUTCNT) = If(DRChks1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(DRChks1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(DRChks1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(DRChks1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0015"))).ToString("000000000000"))
                    ' J0016 goes to field 82. For example, 1234.6 becomes "000000001235" after
                    ' rounding and gets "0" in front, giving "0000000001235".
                    JISYFDW(82, OUTCNT) = If(DRChks1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so a fractional figure
                    ' becomes whole units. For example, 0.12345 becomes "0000000012345". The same
                    ' sign rule applies. Every sub-category's J0017 slot below gets the same
                    ' scaling.
                    JISYFDW(83, OUTCNT) = If(DRChks1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 goes to field 84 unscaled. Only the J0017 slot gets the 100000 factor.
                    JISYFDW(84, OUTCNT) = If(DRChks1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0018"))).ToString("000000000000"))
                    ' J0019 goes to field 85, the last main-row amount. The first sub-category
                    ' block starts right after it, at 86.
                    JISYFDW(85, OUTCNT) = If(DRChks1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DRChks1("tb1_J0019"))).ToString("000000000000"))

                    ' Each sub-category fills one block. Its label goes in 48 to 53, and its nine
                    ' amounts start at 86 + 9 × (sub-category − 1). So sub-category 1 fills 86 to
                    ' 94 and sub-category 6 fills 131 to 139. The main row uses label 47 and
                    ' amounts 77 to 85, so the blocks must not overlap. Labels are padded with
                    ' spaces to 10 as LenB measures them. A label that is already 10 or longer
                    ' passes through unchanged and is not cut.
                    JISYFDW(48, OUTCNT) = If(LenB(MyMAGIA00121) < 10, MyMAGIA00121 & New String(" ", 10 - LenB(MyMAGIA00121)), MyMAGIA00121)
                    ' Sub-category 1 block, fields 86 to 94, from DBV 1 to 9. The string is
                    ' converted to a number for the >= 0 test. For example, "-50" fails it and
                    ' gives "-000000000050", while the seed "0" gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(MyMAGIA00131 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00131)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00131)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(MyMAGIA00141 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00141)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00141)).ToString("000000000000"))
                    ' Field 88 is J0013 of sub-category 1, held in DBV(3).
                    JISYFDW(88, OUTCNT) = If(MyMAGIA00151 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00151)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00151)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(MyMAGIA00161 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00161)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00161)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(MyMAGIA00171 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00171)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00171)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(MyMAGIA00181 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00181)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00181)).ToString("000000000000"))
                    ' J0017 of sub-category 1 gets the ×100000 scaling, the same as the main row's
                    ' J0017.
                    JISYFDW(92, OUTCNT) = If(MyMAGIA00191 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00191 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00191 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(MyMAGIA00201 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00201)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00201)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(MyMAGIA00211 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00211)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00211)).ToString("000000000000"))

                    ' Sub-category 2 block: label in field 49, amounts in fields 95 to 103 from
                    ' DBV 11 to 19.
                    JISYFDW(49, OUTCNT) = If(LenB(MyMAGIA00122) < 10, MyMAGIA00122 & New String(" ", 10 - LenB(MyMAGIA00122)), MyMAGIA00122)
                    JISYFDW(95, OUTCNT) = If(MyMAGIA00132 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00132)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00132)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(MyMAGIA00142 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00142)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00142)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(MyMAGIA00152 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00152)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00152)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(MyMAGIA00162 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00162)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00162)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(MyMAGIA00172 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00172)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00172)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(MyMAGIA00182 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00182)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00182)).ToString("000000000000"))
                    ' Field 101 is sub-category 2's J0017, scaled by 100000. For example, 0.5
                    ' becomes 50000 and is written as "0000000050000".
                    JISYFDW(101, OUTCNT) = If(MyMAGIA00192 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00192 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00192 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(MyMAGIA00202 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00202)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00202)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(MyMAGIA00212 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00212)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00212)).ToString("000000000000"))

                    ' Sub-category 3 block: label in field 50, amounts in fields 104 to 112 from
                    ' DBV 21 to 29.
                    JISYFDW(50, OUTCNT) = If(LenB(MyMAGIA00123) < 10, MyMAGIA00123 & New String(" ", 10 - LenB(MyMAGIA00123)), MyMAGIA00123)
                    JISYFDW(104, OUTCNT) = If(MyMAGIA00133 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00133)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00133)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(MyMAGIA00143 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00143)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00143)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(MyMAGIA00153 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00153)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00153)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(MyMAGIA00163 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00163)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00163)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(MyMAGIA00173 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00173)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00173)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(MyMAGIA00183 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00183)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00183)).ToString("000000000000"))
                    ' Field 110 is sub-category 3's J0017 from DBV(27), scaled the same way.
                    JISYFDW(110, OUTCNT) = If(MyMAGIA00193 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00193 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00193 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(MyMAGIA00203 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00203)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00203)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(MyMAGIA00213 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00213)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00213)).ToString("000000000000"))

                    ' Sub-category 4 block: label in field 51, amounts in fields 113 to 121 from
                    ' DBV 31 to 39.
                    JISYFDW(51, OUTCNT) = If(LenB(MyMAGIA00124) < 10, MyMAGIA00124 & New String(" ", 10 - LenB(MyMAGIA00124)), MyMAGIA00124)
                    JISYFDW(113, OUTCNT) = If(MyMAGIA00134 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00134)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00134)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(MyMAGIA00144 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00144)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00144)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(MyMAGIA00154 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00154)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00154)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(MyMAGIA00164 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00164)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00164)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(MyMAGIA00174 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00174)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00174)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(MyMAGIA00184 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00184)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00184)).ToString("000000000000"))
                    ' Field 119 is sub-category 4's J0017 from DBV(37), scaled by 100000.
                    JISYFDW(119, OUTCNT) = If(MyMAGIA00194 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00194 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00194 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(MyMAGIA00204 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00204)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00204)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(MyMAGIA00214 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00214)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00214)).ToString("000000000000"))

                    ' Sub-category 5 block: label in field 52, amounts in fields 122 to 130 from
                    ' DBV 41 to 49.
                    JISYFDW(52, OUTCNT) = If(LenB(MyMAGIA00125) < 10, MyMAGIA00125 & New String(" ", 10 - LenB(MyMAGIA00125)), MyMAGIA00125)
                    JISYFDW(122, OUTCNT) = If(MyMAGIA00135 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00135)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00135)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(MyMAGIA00145 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00145)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00145)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(MyMAGIA00155 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00155)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00155)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(MyMAGIA00165 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00165)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00165)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(MyMAGIA00175 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00175)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00175)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(MyMAGIA00185 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00185)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00185)).ToString("000000000000"))
                    ' Field 128 is sub-category 5's J0017 from DBV(47), scaled by 100000.
                    JISYFDW(128, OUTCNT) = If(MyMAGIA00195 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00195 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00195 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(MyMAGIA00205 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00205)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00205)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(MyMAGIA00215 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00215)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00215)).ToString("000000000000"))

                    ' Sub-category 6 block: label in field 53, amounts in fields 131 to 139 from
                    ' DBV 51 to 59. Field 139 is the highest field this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(MyMAGIA00126) < 10, MyMAGIA00126 & New String(" ", 10 - LenB(MyMAGIA00126)), MyMAGIA00126)
                    JISYFDW(131, OUTCNT) = If(MyMAGIA00136 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00136)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00136)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(MyMAGIA00146 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00146)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00146)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(MyMAGIA00156 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00156)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00156)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(MyMAGIA00166 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00166)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00166)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(MyMAGIA00176 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00176)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00176)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(MyMAGIA00186 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00186)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00186)).ToString("000000000000"))
                    ' Field 137 is sub-category 6's J0017 from DBV(57), scaled by 100000.
                    JISYFDW(137, OUTCNT) = If(MyMAGIA00196 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00196 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00196 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(MyMAGIA00206 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00206)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00206)).ToString("000000000000"))
                    ' Field 139 takes J0019 of sub-category 6, which closes the record's amount
                    ' area.
                    JISYFDW(139, OUTCNT) = If(MyMAGIA00216 >= 0, "0" & Math.Abs(Decimal.Parse(MyMAGIA00216)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyMAGIA00216)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The caught exception is kept as the InnerException. Only the message gets the method
            ' name added in front.
            Throw New Exception("DJOY070211F05 " & ex.Message, ex)
        Finally
            ' Closes the reader left by the last pass. When the main query returned no rows, this
            ' reader was never opened and is still Nothing.
            If DRChk1 IsNot Nothing Then DRChk1.Dispose()
            ' The main reader is closed last, after every use of it. It is still Nothing only when
            ' the first query threw before returning.
            If DRChks1 IsNot Nothing Then
                ' Disposing here, rather than inside the loop, keeps the reader open while the
                ' rows are read and still releases it after a Catch.
                DRChks1.Dispose()
            End If
        End Try

        ' 処理結果返し
        DJOY070211F05 = True

    End Function

End Class
