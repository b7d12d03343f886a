' Builds fixed-layout report rows in the shared two-dimensional string table JISYFDW. Each row
' comes from one DIV=10 row of JISY08KF731 that passes the year, prefecture, insurer and KBN
' filters. For each such outer row, a second query joins the six rows with DIV 11 to 16 for the
' same key. Their figures are copied into a flat buffer, regrouped by field and formatted as
' padded text next to the outer row's own figures. OUTCNT is raised and JISYFDW is widened before
' any slot of the new row is filled, and Option Strict Off lets reader values and strings be
' compared with numbers and multiplied through late-bound conversions.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 平成２８年度以降は試験対応機能を用意するので
    ''' 施設と保険者は同じ帳票を使用するようにします。
    ''' </summary>
    Public Function DJOY070311F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the outer query ever returned a
        ' reader; if ExecuteSql2 throws first, nothing is disposed. It stays open for the whole
        ' loop, because the outer row's NENDO, TCD, HCD, KBN and figures are still read after each
        ' detail query has run.
        Dim myReader As OdbcDataReader = Nothing
        ' Holds one detail result at a time. It is reassigned once per outer row, and the previous
        ' reader is disposed just before that, so at most one detail reader is open beside the
        ' outer one; the Finally block disposes the last one.
        Dim myReader2 As OdbcDataReader = Nothing

        ' Outer query text, built once from the five parameters before the Try; only its execution
        ' and the reading of results sit inside the error wrapper.
        Dim SQLst As String = ""
        ' Detail query text, cleared and rebuilt for every outer row because its WHERE clause
        ' embeds that row's key values.
        Dim SQLcmd As String = ""
        ' Receives the NENDO column through a late-bound conversion to Date; a value that cannot
        ' convert throws inside the Try and comes back wrapped. Its only use is to rebuild the
        ' NENDO literal of the detail query.
        Dim wHIHO_NENDO As Date

        '抽出データの設定
        SQLst = "Select "
        '保険者(J0001～J0019)
        SQLst &= " tb1.NENDO As tb1_NENDO"
        ' TCD and HCD are read back by name as the key of the detail query, in the 保険者マスタ lookup,
        ' and for the zero-padded codes in output slots 1 and 2.
        SQLst &= ", tb1.TCD As tb1_TCD"
        SQLst &= ", tb1.HCD As tb1_HCD"
        ' Ten figures are used: J0001 and J0011–J0019. The detail query reads the same ten for
        ' each of the six groups.
        SQLst &= ", tb1.J0001 As tb1_J0001"
        SQLst &= ", tb1.J0011 As tb1_J0011"
        SQLst &= ", tb1.J0012 As tb1_J0012"
        SQLst &= ", tb1.J0013 As tb1_J0013"
        SQLst &= ", tb1.J0014 As tb1_J0014"
        SQLst &= ", tb1.J0015 As tb1_J0015"
        SQLst &= ", tb1.J0016 As tb1_J0016"
        SQLst &= ", tb1.J0017 As tb1_J0017"
        SQLst &= ", tb1.J0018 As tb1_J0018"
        ' J0019 is the last figure selected. The cumulative block later writes J0011 to J0019 in
        ' this order to slots 77 to 85, and J0001 alone goes to slot 47 as padded text.
        SQLst &= ", tb1.J0019 As tb1_J0019"

        ' tb1_KBN first appears here, and the detail query reads it to match KBN. The other
        ' aliases repeat those above.
        SQLst &= ", tb1.NENDO  As tb1_NENDO "
        ' These aliases duplicate ones already in the select list, so the reader has two columns
        ' with each of these names. Both copies come from the same column of the same row, so
        ' reading either one by name gives the same value.
        SQLst &= ", tb1.TCD  As tb1_TCD "
        SQLst &= ", tb1.HCD  As tb1_HCD "
        SQLst &= ", tb1.KBN  As tb1_KBN "

        ' Only tb1 is read here. No ORDER BY is applied, so the output rows are appended in
        ' whatever order the database returns them.
        SQLst &= " from JISY08KF731 As tb1 "


        ' An empty insurer number selects every insurer of the prefecture; otherwise only that one
        ' is selected. Both branches apply the same filters: the cumulative row DIV=10, a matching
        ' 保険者マスタ entry, 報告マスタ.J_FPD = 1, HCD outside 901–914, and the given KBN.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds go in as quoted literals and BETWEEN includes both ends, so equal
            ' start and end values select just that one year. A start later than the end selects
            ' nothing, and the method still returns True.
            SQLst &= " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                        "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                        "  and   tb1.DIV=10 " & _
                        "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                        "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' " & _
                        "and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " & _
                        "and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                        "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Text inputs have single quotes doubled. TCD and HCD pass through Val, so only a
            ' number reaches the SQL, and a blank or non-numeric code becomes 0. A key without a
            ' 報告マスタ row makes the subquery NULL, which fails "=1" and drops the row.
            SQLst &= " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                        "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                        "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                        "   and   tb1.DIV=10 " & _
                        "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                        "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' " & _
                        "and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " & _
                        "and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                         "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Callers get True on every normal exit, even when no rows match. Any failure comes back
        ' as an exception.
        DJOY070311F03 = False

        ' Every step that can fail at run time is inside this block: both queries, every Read, the
        ' master lookup and all conversions. A failure stops the loop at once. Rows already
        ' appended stay in JISYFDW and OUTCNT keeps its raised value, and if the failure comes
        ' after OUTCNT was raised for the current row, that partly filled row stays too.
        Try
            ' The outer reader comes from the dbj helper, and the detail queries inside the loop
            ' go through the same helper while this reader is still open.
            myReader = dbj.ExecuteSql2(SQLst)
            ' With no matching rows the loop is skipped, JISYFDW and OUTCNT stay untouched, and
            ' control still reaches the True result.
            If myReader.HasRows = True Then
                ' One output row is produced for each matched combination of year, prefecture,
                ' insurer and KBN, and the detail query runs once for each.
                Do Until myReader.Read = False 'DO-01

                    ' The year is kept as a Date and sent back to the detail query as yyyy/MM/dd
                    ' text. In a .NET custom format "/" is the current culture's date separator,
                    ' so that literal follows the server's culture setting.
                    wHIHO_NENDO = myReader("tb1_NENDO")

                    ' The detail key comes from the current outer row. TCD and HCD go into the SQL
                    ' unquoted and KBN goes in quotes.
                    SQLcmd = ""
                    '抽出データの設定
                    SQLcmd &= "SELECT " &
                    "t1.J0001 As t1_J0001," &
                    "t1.J0011 As t1_J0011," &
                    "t1.J0012 As t1_J0012," &
                    "t1.J0013 As t1_J0013," &
                    "t1.J0014 As t1_J0014," &
                    "t1.J0015 As t1_J0015," &
                    "t1.J0016 As t1_J0016," &
                    "t1.J0017 As t1_J0017," &
                    "t1.J0018 As t1_J0018," &
                    "t1.J0019 As t1_J0019," &
                    "t2.J0001 As t2_J0001," &
                    "t2.J0011 As t2_J0011," &
                    "t2.J0012 As t2_J0012," &
                    "t2.J0013 As t2_J0013," &
                    "t2.J0014 As t2_J0014," &
                    "t2.J0015 As t2_J0015," &
                    "t2.J0016 As t2_J0016," &
                    "t2.J0017 As t2_J0017," &
                    "t2.J0018 As t2_J0018," &
                    "t2.J0019 As t2_J0019," &
                    "t3.J0001 As t3_J0001," &
                    "t3.J0011 As t3_J0011," &
                    "t3.J0012 As t3_J0012," &
                    "t3.J0013 As t3_J0013," &
                    "t3.J0014 As t3_J0014," &
                    "t3.J0015 As t3_J0015," &
                    "t3.J0016 As t3_J0016," &
                    "t3.J0017 As t3_J0017," &
                    "t3.J0018 As t3_J0018," &
                    "t3.J0019 As t3_J0019," &
                    "t4.J0001 As t4_J0001," &
                    "t4.J0011 As t4_J0011," &
                    "t4.J0012 As t4_J0012," &
                    "t4.J0013 As t4_J0013," &
                    "t4.J0014 As t4_J0014," &
                    "t4.J0015 As t4_J0015," &
                    "t4.J0016 As t4_J0016," &
                    "t4.J0017 As t4_J0017," &
                    "t4.J0018 As t4_J0018," &
                    "t4.J0019 As t4_J0019," &
                    "t5.J0001 As t5_J0001," &
                    "t5.J0011 As t5_J0011," &
                    "t5.J0012 As t5_J0012," &
                    "t5.J0013 As t5_J0013," &
                    "t5.J0014 As t5_J0014," &
                    "t5.J0015 As t5_J0015," &
                    "t5.J0016 As t5_J0016," &
                    "t5.J0017 As t5_J0017," &
                    "t5.J0018 As t5_J0018," &
                    "t5.J0019 As t5_J0019," &
                    "t6.J0001 As t6_J0001," &
                    "t6.J0011 As t6_J0011," &
                    "t6.J0012 As t6_J0012," &
                    "t6.J0013 As t6_J0013," &
                    "t6.J0014 As t6_J0014," &
                    "t6.J0015 As t6_J0015," &
                    "t6.J0016 As t6_J0016," &
                    "t6.J0017 As t6_J0017," &
                    "t6.J0018 As t6_J0018," &
                    "t6.J0019 As t6_J0019"

                    ' t1–t6 are the same table read as DIV 11 to 16; the database evaluates
                    ' literals such as 01+10. The outer query reads the DIV=10 row, which holds
                    ' the cumulative figures written to slots 47 and 77–85.
                    SQLcmd &=
                        " FROM" &
                        " JISY08KF731 As t1," &
                        "JISY08KF731 As t2," &
                        "JISY08KF731 As t3," &
                        "JISY08KF731 As t4," &
                        "JISY08KF731 As t5," &
                        "JISY08KF731 As t6"

                    ' All six copies must share NENDO, TCD, HCD and KBN. A result row therefore
                    ' exists only when the key has a row for every DIV from 11 to 16. If any one
                    ' of them is missing, the join returns nothing and all 60 slots keep their
                    ' start values.
                    SQLcmd &=
                        " WHERE t1.NENDO = t2.NENDO" &
                        " AND t1.TCD   = t2.TCD" &
                        " AND t1.HCD   = t2.HCD" &
                        " AND t1.KBN = t2.KBN" &
                        " AND t1.NENDO = t3.NENDO" &
                        " AND t1.TCD   = t3.TCD" &
                        " AND t1.HCD   = t3.HCD" &
                        " AND t1.KBN = t3.KBN" &
                        " AND t1.NENDO = t4.NENDO" &
                        " AND t1.TCD   = t4.TCD" &
                        " AND t1.HCD   = t4.HCD" &
                        " AND t1.KBN = t4.KBN" &
                        " AND t1.NENDO = t5.NENDO" &
                        " AND t1.TCD   = t5.TCD" &
                        " AND t1.HCD   = t5.HCD" &
                        " AND t1.KBN = t5.KBN" &
                        " AND t1.NENDO = t6.NENDO" &
                        " AND t1.TCD   = t6.TCD" &
                        " AND t1.HCD   = t6.HCD" &
                        " AND t1.KBN = t6.KBN" &
                        " AND  t1.NENDO='" & wHIHO_NENDO.ToString("yyyy/MM/dd") & "'" &
                        " AND t1.TCD=" & myReader("tb1_TCD") &
                        " AND t1.HCD=" & myReader("tb1_HCD") &
                        " AND t1.KBN   = '" & myReader("tb1_KBN") & "'"

                    '保険者情報(DIV=01)
                    '介護給付費(DIV=02)
                    '予防給付費(DIV=03)
                    '総事業費(DIV=04)

                    SQLcmd &=
                        " AND t1.DIV=01+10" &
                        " AND t2.DIV=02+10" &
                        " AND t3.DIV=03+10" &
                        " AND t4.DIV=04+10" &
                        " AND t5.DIV=05+10" &
                        " AND t6.DIV=06+10"

                    ' Disposing before the next ExecuteSql2 releases the previous row's detail
                    ' result. On the first pass the reference is still Nothing, so nothing is
                    ' disposed.
                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    ' When each DIV from 11 to 16 appears once for the key, the join yields
                    ' exactly one row; the code below reads only the first row in any case.
                    myReader2 = dbj.ExecuteSql2(SQLcmd)

                    '数量／金額　収集
                    Dim wJ001(5) As String
                    ' The ten arrays are declared with bounds inside the loop, so each outer row
                    ' gets fresh six-element arrays. Index g holds group g, and every element is
                    ' overwritten from the buffer below.
                    Dim wJ011(5) As String
                    Dim wJ012(5) As String
                    Dim wJ013(5) As String
                    Dim wJ014(5) As String
                    Dim wJ015(5) As String
                    Dim wJ016(5) As String
                    Dim wJ017(5) As String
                    Dim wJ018(5) As String
                    Dim wJ019(5) As String

                    ' Flat buffer with 61 slots, of which 0–59 are used. The slot is group × 10 +
                    ' field: group 0–5 is t1–t6, field 0 is J0001 and fields 1–9 are J0011–J0019.
                    ' Example: t4_J0015 lands in 3 × 10 + 5 = 35.
                    Dim wARY(60) As String
                    ' The list skips every slot ending in 0 or 7, which are the J0001 and J0017
                    ' positions of each group (for example 10 and 17 for t2). Those twelve slots
                    ' start as Nothing, and slot 60 is never assigned at all.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        wARY(k) = "0"
                    Next
                    ' Only the first joined row is read, so extra rows from a duplicated DIV row
                    ' for the key are ignored. A NULL column leaves its slot at its start value
                    ' ("0" for the amounts).
                    If myReader2.HasRows = True AndAlso myReader2.Read() Then
                        ' AndAlso keeps Read from being called on an empty result. Each non-NULL
                        ' column is stored as text by a late-bound conversion that uses the
                        ' current culture. Decimal.Parse reads that text back further down in the
                        ' same culture, so the decimal separator round-trips.
                        If IsDBNull(myReader2("t1_J0001")) = False Then
                            wARY(0) = myReader2("t1_J0001")
                        End If
                        If IsDBNull(myReader2("t1_J0011")) = False Then
                            wARY(1) = myReader2("t1_J0011")
                        End If
                        If IsDBNull(myReader2("t1_J0012")) = False Then
                            wARY(2) = myReader2("t1_J0012")
                        End If
                        If IsDBNull(myReader2("t1_J0013")) = False Then
                            wARY(3) = myReader2("t1_J0013")
                        End If
                        If IsDBNull(myReader2("t1_J0014")) = False Then
                            wARY(4) = myReader2("t1_J0014")
                        End If
                        If IsDBNull(myReader2("t1_J0015")) = False Then
                            wARY(5) = myReader2("t1_J0015")
                        End If
                        If IsDBNull(myReader2("t1_J0016")) = False Then
                            wARY(6) = myReader2("t1_J0016")
                        End If
                        If IsDBNull(myReader2("t1_J0017")) = False Then
                            wARY(7) = myReader2("t1_J0017")
                        End If
                        If IsDBNull(myReader2("t1_J0018")) = False Then
                            wARY(8) = myReader2("t1_J0018")
                        End If
                        If IsDBNull(myReader2("t1_J0019")) = False Then
                            wARY(9) = myReader2("t1_J0019")
                        End If

                        ' t2, the DIV 12 row, fills slots 10 to 19 in the same field order as t1.
                        If IsDBNull(myReader2("t2_J0001")) = False Then
                            wARY(10) = myReader2("t2_J0001")
                        End If
                        If IsDBNull(myReader2("t2_J0011")) = False Then
                            wARY(11) = myReader2("t2_J0011")
                        End If
                        If IsDBNull(myReader2("t2_J0012")) = False Then
                            wARY(12) = myReader2("t2_J0012")
                        End If
                        If IsDBNull(myReader2("t2_J0013")) = False Then
                            wARY(13) = myReader2("t2_J0013")
                        End If
                        If IsDBNull(myReader2("t2_J0014")) = False Then
                            wARY(14) = myReader2("t2_J0014")
                        End If
                        If IsDBNull(myReader2("t2_J0015")) = False Then
                            wARY(15) = myReader2("t2_J0015")
                        End If
                        If IsDBNull(myReader2("t2_J0016")) = False Then
                            wARY(16) = myReader2("t2_J0016")
                        End If
                        If IsDBNull(myReader2("t2_J0017")) = False Then
                            wARY(17) = myReader2("t2_J0017")
                        End If
                        If IsDBNull(myReader2("t2_J0018")) = False Then
                            wARY(18) = myReader2("t2_J0018")
                        End If
                        If IsDBNull(myReader2("t2_J0019")) = False Then
                            wARY(19) = myReader2("t2_J0019")
                        End If

                        ' t3, the DIV 13 row, fills slots 20 to 29.
                        If IsDBNull(myReader2("t3_J0001")) = False Then
                            wARY(20) = myReader2("t3_J0001")
                        End If
                        If IsDBNull(myReader2("t3_J0011")) = False Then
                            wARY(21) = myReader2("t3_J0011")
                        End If
                        If IsDBNull(myReader2("t3_J0012")) = False Then
                            wARY(22) = myReader2("t3_J0012")
                        End If
                        If IsDBNull(myReader2("t3_J0013")) = False Then
                            wARY(23) = myReader2("t3_J0013")
                        End If
                        If IsDBNull(myReader2("t3_J0014")) = False Then
                            wARY(24) = myReader2("t3_J0014")
                        End If
                        If IsDBNull(myReader2("t3_J0015")) = False Then
                            wARY(25) = myReader2("t3_J0015")
                        End If
                        If IsDBNull(myReader2("t3_J0016")) = False Then
                            wARY(26) = myReader2("t3_J0016")
                        End If
                        If IsDBNull(myReader2("t3_J0017")) = False Then
                            wARY(27) = myReader2("t3_J0017")
                        End If
                        If IsDBNull(myReader2("t3_J0018")) = False Then
                            wARY(28) = myReader2("t3_J0018")
                        End If
                        If IsDBNull(myReader2("t3_J0019")) = False Then
                            wARY(29) = myReader2("t3_J0019")
                        End If


                        ' t4, the DIV 14 row, fills slots 30 to 39.
                        If IsDBNull(myReader2("t4_J0001")) = False Then
                            wARY(30) = myReader2("t4_J0001")
                        End If
                        If IsDBNull(myReader2("t4_J0011")) = False Then
                            wARY(31) = myReader2("t4_J0011")
                        End If
                        If IsDBNull(myReader2("t4_J0012")) = False Then
                            wARY(32) = myReader2("t4_J0012")
                        End If
                        If IsDBNull(myReader2("t4_J0013")) = False Then
                            wARY(33) = myReader2("t4_J0013")
                        End If
                        If IsDBNull(myReader2("t4_J0014")) = False Then
                            wARY(34) = myReader2("t4_J0014")
                        End If
                        If IsDBNull(myReader2("t4_J0015")) = False Then
                            wARY(35) = myReader2("t4_J0015")
                        End If
                        If IsDBNull(myReader2("t4_J0016")) = False Then
                            wARY(36) = myReader2("t4_J0016")
                        End If
                        If IsDBNull(myReader2("t4_J0017")) = False Then
                            wARY(37) = myReader2("t4_J0017")
                        End If
                        If IsDBNull(myReader2("t4_J0018")) = False Then
                            wARY(38) = myReader2("t4_J0018")
                        End If
                        If IsDBNull(myReader2("t4_J0019")) = False Then
                            wARY(39) = myReader2("t4_J0019")
                        End If


                        ' t5, the DIV 15 row, fills slots 40 to 49.
                        If IsDBNull(myReader2("t5_J0001")) = False Then
                            wARY(40) = myReader2("t5_J0001")
                        End If
                        If IsDBNull(myReader2("t5_J0011")) = False Then
                            wARY(41) = myReader2("t5_J0011")
                        End If
                        If IsDBNull(myReader2("t5_J0012")) = False Then
                            wARY(42) = myReader2("t5_J0012")
                        End If
                        If IsDBNull(myReader2("t5_J0013")) = False Then
                            wARY(43) = myReader2("t5_J0013")
                        End If
                        If IsDBNull(myReader2("t5_J0014")) = False Then
                            wARY(44) = myReader2("t5_J0014")
                        End If
                        If IsDBNull(myReader2("t5_J0015")) = False Then
                            wARY(45) = myReader2("t5_J0015")
                        End If
                        If IsDBNull(myReader2("t5_J0016")) = False Then
                            wARY(46) = myReader2("t5_J0016")
                        End If
                        If IsDBNull(myReader2("t5_J0017")) = False Then
                            wARY(47) = myReader2("t5_J0017")
                        End If
                        If IsDBNull(myReader2("t5_J0018")) = False Then
                            wARY(48) = myReader2("t5_J0018")
                        End If
                        If IsDBNull(myReader2("t5_J0019")) = False Then
                            wARY(49) = myReader2("t5_J0019")
                        End If


                        ' t6, the DIV 16 row, fills slots 50 to 59, the last slots read from the
                        ' join.
                        If IsDBNull(myReader2("t6_J0001")) = False Then
                            wARY(50) = myReader2("t6_J0001")
                        End If
                        If IsDBNull(myReader2("t6_J0011")) = False Then
                            wARY(51) = myReader2("t6_J0011")
                        End If
                        If IsDBNull(myReader2("t6_J0012")) = False Then
                            wARY(52) = myReader2("t6_J0012")
                        End If
                        If IsDBNull(myReader2("t6_J0013")) = False Then
                            wARY(53) = myReader2("t6_J0013")
                        End If
                        If IsDBNull(myReader2("t6_J0014")) = False Then
                            wARY(54) = myReader2("t6_J0014")
                        End If
                        If IsDBNull(myReader2("t6_J0015")) = False Then
                            wARY(55) = myReader2("t6_J0015")
                        End If
                        If IsDBNull(myReader2("t6_J0016")) = False Then
                            wARY(56) = myReader2("t6_J0016")
                        End If
                        If IsDBNull(myReader2("t6_J0017")) = False Then
                            wARY(57) = myReader2("t6_J0017")
                        End If
                        If IsDBNull(myReader2("t6_J0018")) = False Then
                            wARY(58) = myReader2("t6_J0018")
                        End If
                        If IsDBNull(myReader2("t6_J0019")) = False Then
                            wARY(59) = myReader2("t6_J0019")
                        End If
                    End If


                    ' Transposes the buffer so that each wJ0xx array holds one field across groups
                    ' 0–5 (t1–t6). That is the order in which the output slots are written.
                    wJ001(0) = wARY(0)
                    ' wJ001 gathers the J0001 text of groups 0 to 5 from slots 0, 10, 20, 30, 40
                    ' and 50; these become the padded output slots 48 to 53.
                    wJ001(1) = wARY(10)
                    wJ001(2) = wARY(20)
                    wJ001(3) = wARY(30)
                    wJ001(4) = wARY(40)
                    wJ001(5) = wARY(50)

                    ' Each line takes the same field from the next group, ten slots further on.
                    ' Example: wJ011(3) comes from slot 31, which holds t4_J0011.
                    wJ011(0) = wARY(1)
                    wJ011(1) = wARY(11)
                    wJ011(2) = wARY(21)
                    wJ011(3) = wARY(31)
                    wJ011(4) = wARY(41)
                    wJ011(5) = wARY(51)

                    wJ012(0) = wARY(2)
                    wJ012(1) = wARY(12)
                    wJ012(2) = wARY(22)
                    wJ012(3) = wARY(32)
                    wJ012(4) = wARY(42)
                    wJ012(5) = wARY(52)

                    wJ013(0) = wARY(3)
                    wJ013(1) = wARY(13)
                    wJ013(2) = wARY(23)
                    wJ013(3) = wARY(33)
                    wJ013(4) = wARY(43)
                    wJ013(5) = wARY(53)

                    wJ014(0) = wARY(4)
                    wJ014(1) = wARY(14)
                    wJ014(2) = wARY(24)
                    wJ014(3) = wARY(34)
                    wJ014(4) = wARY(44)
                    wJ014(5) = wARY(54)

                    wJ015(0) = wARY(5)
                    wJ015(1) = wARY(15)
                    wJ015(2) = wARY(25)
                    wJ015(3) = wARY(35)
                    wJ015(4) = wARY(45)
                    wJ015(5) = wARY(55)

                    wJ016(0) = wARY(6)
                    wJ016(1) = wARY(16)
                    wJ016(2) = wARY(26)
                    wJ016(3) = wARY(36)
                    wJ016(4) = wARY(46)
                    wJ016(5) = wARY(56)

                    wJ017(0) = wARY(7)
                    wJ017(1) = wARY(17)
                    wJ017(2) = wARY(27)
                    wJ017(3) = wARY(37)
                    wJ017(4) = wARY(47)
                    wJ017(5) = wARY(57)

                    wJ018(0) = wARY(8)
                    wJ018(1) = wARY(18)
                    wJ018(2) = wARY(28)
                    wJ018(3) = wARY(38)
                    wJ018(4) = wARY(48)
                    wJ018(5) = wARY(58)

                    wJ019(0) = wARY(9)
                    wJ019(1) = wARY(19)
                    wJ019(2) = wARY(29)
                    wJ019(3) = wARY(39)
                    wJ019(4) = wARY(49)
                    wJ019(5) = wARY(59)

                    ' OUTCNT is raised before the row is written, so the new row sits at the new
                    ' count. Example: with OUTCNT at 4 on entry, the first matched row goes to
                    ' column 5 and the next to column 6.
                    OUTCNT += 1
                    ' ReDim Preserve may only change the last dimension, so the first bound of 200
                    ' must stay fixed. Rows build up in the shared table across calls, and this
                    ' method adds one row per outer row after whatever is already there.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the last two digits of NENDO's year are kept. DateTime.Parse reads the
                    ' value in the current culture.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(myReader("tb1_NENDO")).ToString("yy")

                    ' Codes are zero-padded after Val. Example: TCD 7 gives "07" and HCD 45 gives
                    ' "045". A non-numeric code becomes 0, and a value wider than the mask keeps
                    ' all its digits.
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits, so a stored HCD of 7 gives "007".
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")
                    '送付先区分
                    JISYFDW(3, OUTCNT) = "03"
                    'データ作成日

                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is looked up in 保険者マスタ by HCD and TCD, with one lookup for each output
                    ' row, and written as at least one digit. A result with no leading digits
                    ' becomes 0 through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")
                    '空白

                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    '累積情報(J0001～J0019)
                    JISYFDW(47, OUTCNT) = If(modString.LenB(myReader("tb1_J0001")) < 10, myReader("tb1_J0001") & New String(" ", (10 - modString.LenB(myReader("tb1_J0001")))), myReader("tb1_J0001"))

                    ' Each amount becomes 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value in at least 12 digits. Example: 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056". The mask rounds any fraction
                    ' to a whole number, so -0.3 gives "-000000000000". A magnitude of 10^12 or
                    ' more gives more than 12 digits and widens the record. Decimal.Parse reads
                    ' the value as text in the current culture.
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"))
                    ' For the cumulative figures, the sign test is a late-bound comparison on the
                    ' reader's value itself, while the digits come from Decimal.Parse of that
                    ' value's text. Example: -56 fails the test and gets the "-" prefix, and 0
                    ' passes and gets "0".
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so it carries five implied
                    ' decimal places and anything after the fifth is rounded off. Example: 1.23456
                    ' gives "0000000123456". Every J0017 slot in the six groups uses the same
                    ' scaling.
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 is not scaled the way J0017 is; slot 84 gets the value rounded to a
                    ' whole number.
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"))
                    ' Slot 85 closes the cumulative block, so the first group's amounts can start
                    ' directly at slot 86.
                    JISYFDW(85, OUTCNT) = If(myReader("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"))
                    '保険者(J0001～J0019)
                    JISYFDW(48, OUTCNT) = If(modString.LenB(wJ001(0)) < 10, wJ001(0) & New String(" ", (10 - modString.LenB(wJ001(0)))), wJ001(0))
                    ' Group g's nine amounts go to slots 86 + 9 × g through 94 + 9 × g, after the
                    ' cumulative block 77–85. Example: J0015 of group 2 goes to 86 + 18 + 4 = 108.
                    ' A NULL figure or an absent group row leaves "0" in these arrays, written as
                    ' zero.
                    JISYFDW(86, OUTCNT) = If(wJ011(0) >= 0, "0" & Abs(Decimal.Parse(wJ011(0))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ011(0))).ToString("000000000000"))
                    ' For group figures the value is a String. Comparing it with 0 under Option
                    ' Strict Off converts the text to a number first. Example: "-1200.6" fails the
                    ' test, and the mask rounds its absolute value 1200.6, giving "-000000001201".
                    JISYFDW(87, OUTCNT) = If(wJ012(0) >= 0, "0" & Abs(Decimal.Parse(wJ012(0))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ012(0))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wJ013(0) >= 0, "0" & Abs(Decimal.Parse(wJ013(0))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ013(0))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wJ014(0) >= 0, "0" & Abs(Decimal.Parse(wJ014(0))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ014(0))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wJ015(0) >= 0, "0" & Abs(Decimal.Parse(wJ015(0))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ015(0))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wJ016(0) >= 0, "0" & Abs(Decimal.Parse(wJ016(0))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ016(0))).ToString("000000000000"))
                    ' Multiplying the String by 100000 goes through Double, and the product is
                    ' turned back into text for Decimal.Parse. The mask rounds to a whole number,
                    ' so a product that lands just below an integer, such as 123455.99999999999,
                    ' still prints as 123456.
                    JISYFDW(92, OUTCNT) = If(wJ017(0) >= 0, "0" & Abs(Decimal.Parse(wJ017(0) * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ017(0) * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wJ018(0) >= 0, "0" & Abs(Decimal.Parse(wJ018(0))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ018(0))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wJ019(0) >= 0, "0" & Abs(Decimal.Parse(wJ019(0))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ019(0))).ToString("000000000000"))
                    ' J0001 values are right-padded with spaces to a width of 10 as measured by
                    ' modString.LenB: slot 47 holds the cumulative value and 48–53 hold groups
                    ' 0–5. Longer values are kept whole, not cut.
                    JISYFDW(49, OUTCNT) = If(modString.LenB(wJ001(1)) < 10, wJ001(1) & New String(" ", (10 - modString.LenB(wJ001(1)))), wJ001(1))
                    ' Group 1 (t2, DIV 12) starts at 95, which is 86 + 9. Its J0001 text went to
                    ' slot 49 just above.
                    JISYFDW(95, OUTCNT) = If(wJ011(1) >= 0, "0" & Abs(Decimal.Parse(wJ011(1))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ011(1))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wJ012(1) >= 0, "0" & Abs(Decimal.Parse(wJ012(1))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ012(1))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wJ013(1) >= 0, "0" & Abs(Decimal.Parse(wJ013(1))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ013(1))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wJ014(1) >= 0, "0" & Abs(Decimal.Parse(wJ014(1))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ014(1))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wJ015(1) >= 0, "0" & Abs(Decimal.Parse(wJ015(1))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ015(1))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wJ016(1) >= 0, "0" & Abs(Decimal.Parse(wJ016(1))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ016(1))).ToString("000000000000"))
                    ' Slot 101 is group 1's J0017, scaled by 100000 like the other J0017 slots.
                    JISYFDW(101, OUTCNT) = If(wJ017(1) >= 0, "0" & Abs(Decimal.Parse(wJ017(1) * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ017(1) * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(wJ018(1) >= 0, "0" & Abs(Decimal.Parse(wJ018(1))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ018(1))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(wJ019(1) >= 0, "0" & Abs(Decimal.Parse(wJ019(1))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ019(1))).ToString("000000000000"))
                    ' Group 2 (t3, DIV 13): J0001 goes to slot 50 and the amounts go to 104 to
                    ' 112.
                    JISYFDW(50, OUTCNT) = If(modString.LenB(wJ001(2)) < 10, wJ001(2) & New String(" ", (10 - modString.LenB(wJ001(2)))), wJ001(2))
                    JISYFDW(104, OUTCNT) = If(wJ011(2) >= 0, "0" & Abs(Decimal.Parse(wJ011(2))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ011(2))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(wJ012(2) >= 0, "0" & Abs(Decimal.Parse(wJ012(2))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ012(2))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(wJ013(2) >= 0, "0" & Abs(Decimal.Parse(wJ013(2))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ013(2))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(wJ014(2) >= 0, "0" & Abs(Decimal.Parse(wJ014(2))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ014(2))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(wJ015(2) >= 0, "0" & Abs(Decimal.Parse(wJ015(2))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ015(2))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(wJ016(2) >= 0, "0" & Abs(Decimal.Parse(wJ016(2))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ016(2))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(wJ017(2) >= 0, "0" & Abs(Decimal.Parse(wJ017(2) * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ017(2) * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(wJ018(2) >= 0, "0" & Abs(Decimal.Parse(wJ018(2))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ018(2))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(wJ019(2) >= 0, "0" & Abs(Decimal.Parse(wJ019(2))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ019(2))).ToString("000000000000"))
                    ' Group 3 (t4, DIV 14): J0001 goes to slot 51 and the amounts go to 113 to
                    ' 121.
                    JISYFDW(51, OUTCNT) = If(modString.LenB(wJ001(3)) < 10, wJ001(3) & New String(" ", (10 - modString.LenB(wJ001(3)))), wJ001(3))
                    JISYFDW(113, OUTCNT) = If(wJ011(3) >= 0, "0" & Abs(Decimal.Parse(wJ011(3))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ011(3))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(wJ012(3) >= 0, "0" & Abs(Decimal.Parse(wJ012(3))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ012(3))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(wJ013(3) >= 0, "0" & Abs(Decimal.Parse(wJ013(3))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ013(3))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(wJ014(3) >= 0, "0" & Abs(Decimal.Parse(wJ014(3))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ014(3))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(wJ015(3) >= 0, "0" & Abs(Decimal.Parse(wJ015(3))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ015(3))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(wJ016(3) >= 0, "0" & Abs(Decimal.Parse(wJ016(3))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ016(3))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(wJ017(3) >= 0, "0" & Abs(Decimal.Parse(wJ017(3) * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ017(3) * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(wJ018(3) >= 0, "0" & Abs(Decimal.Parse(wJ018(3))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ018(3))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(wJ019(3) >= 0, "0" & Abs(Decimal.Parse(wJ019(3))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ019(3))).ToString("000000000000"))
                    ' Group 4 (t5, DIV 15): J0001 goes to slot 52 and the amounts go to 122 to
                    ' 130.
                    JISYFDW(52, OUTCNT) = If(modString.LenB(wJ001(4)) < 10, wJ001(4) & New String(" ", (10 - modString.LenB(wJ001(4)))), wJ001(4))
                    JISYFDW(122, OUTCNT) = If(wJ011(4) >= 0, "0" & Abs(Decimal.Parse(wJ011(4))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ011(4))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(wJ012(4) >= 0, "0" & Abs(Decimal.Parse(wJ012(4))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ012(4))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(wJ013(4) >= 0, "0" & Abs(Decimal.Parse(wJ013(4))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ013(4))).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(wJ014(4) >= 0, "0" & Abs(Decimal.Parse(wJ014(4))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ014(4))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(wJ015(4) >= 0, "0" & Abs(Decimal.Parse(wJ015(4))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ015(4))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(wJ016(4) >= 0, "0" & Abs(Decimal.Parse(wJ016(4))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ016(4))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(wJ017(4) >= 0, "0" & Abs(Decimal.Parse(wJ017(4) * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ017(4) * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(wJ018(4) >= 0, "0" & Abs(Decimal.Parse(wJ018(4))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ018(4))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(wJ019(4) >= 0, "0" & Abs(Decimal.Parse(wJ019(4))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ019(4))).ToString("000000000000"))
                    ' Group 5 (t6, DIV 16): J0001 goes to slot 53 and the amounts go to 131 to
                    ' 139. Slot 139 is the highest this method writes, well inside the first bound
                    ' of 200.
                    JISYFDW(53, OUTCNT) = If(modString.LenB(wJ001(5)) < 10, wJ001(5) & New String(" ", (10 - modString.LenB(wJ001(5)))), wJ001(5))
                    JISYFDW(131, OUTCNT) = If(wJ011(5) >= 0, "0" & Abs(Decimal.Parse(wJ011(5))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ011(5))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(wJ012(5) >= 0, "0" & Abs(Decimal.Parse(wJ012(5))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ012(5))).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(wJ013(5) >= 0, "0" & Abs(Decimal.Parse(wJ013(5))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ013(5))).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(wJ014(5) >= 0, "0" & Abs(Decimal.Parse(wJ014(5))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ014(5))).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(wJ015(5) >= 0, "0" & Abs(Decimal.Parse(wJ015(5))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ015(5))).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(wJ016(5) >= 0, "0" & Abs(Decimal.Parse(wJ016(5))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ016(5))).ToString("000000000000"))
                    ' Last J0017 slot, for group 5, scaled by 100000 in the same way as slot 92
                    ' for group 0.
                    JISYFDW(137, OUTCNT) = If(wJ017(5) >= 0, "0" & Abs(Decimal.Parse(wJ017(5) * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ017(5) * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(wJ018(5) >= 0, "0" & Abs(Decimal.Parse(wJ018(5))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ018(5))).ToString("000000000000"))
                    ' After this line the row is as complete as this method makes it. Slots 7 to
                    ' 46, 54 to 76 and 140 to 200 of the new column are never assigned here, so
                    ' they keep the Nothing that ReDim Preserve gives new elements.
                    JISYFDW(139, OUTCNT) = If(wJ019(5) >= 0, "0" & Abs(Decimal.Parse(wJ019(5))).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ019(5))).ToString("000000000000"))
                Loop 'DO-01まで
            End If
            ' Jumping out of the Try runs Finally first, so the outer reader is disposed before
            ' the result is set to True.
            GoTo METHOD_EXIT

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY070311F03 " & ex.Message, ex)
        Finally
            ' Runs on both exits: after the GoTo on success, and before the wrapped exception
            ' leaves on failure. The detail reader is disposed first, then the outer one.
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            'クローズ
            If Not myReader Is Nothing Then
                ' The readers are closed here.
                myReader.Dispose()
            End If
        End Try

' Reached only through the GoTo above. The Catch always throws, so a failed run never sets True.
METHOD_EXIT:        '終了

        ' The return value carries no count. The number of rows added shows only in the change of
        ' OUTCNT and in JISYFDW's second bound.
        DJOY070311F03 = True

    End Function


End Class
