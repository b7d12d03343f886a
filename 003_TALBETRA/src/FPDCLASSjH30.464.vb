' Builds output records, one per selected row, into the class-level JISYFDW table for two record
' types, "12" and "13". Both functions select the same base rows: DIV 60 rows of JISY08F11C in the
' year range and TCD, optionally limited to one HCD, whose HCD exists in 保険者マスタ for that TCD,
' whose 報告マスタ J_FPD is 1 and whose HCD is not 901 to 914. Each base row increments OUTCNT and adds
' one column to JISYFDW, so records from successive calls accumulate in call order. Type 12 adds
' amounts from the row and from a matching JISY08F12C row; type 13 adds twelve input flags read
' from sibling rows with other DIV values.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    '' 帳票出力項目

    Public Function DJOY07013F12(ByVal g開始年度 As String _
                              , ByVal g終了年度 As String _
                              , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                              , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' jisyDr12 walks the base rows; settaiDr12 is reopened once per base row to fetch that
        ' row's JISY08F12C companion.
        Dim jisyDr12 As OdbcDataReader = Nothing
        Dim settaiDr12 As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim sqlStr12 As String = ""
        ' Holds the base row's year as a Date so the companion query can match it in yyyy/MM/dd
        ' form.
        Dim NENDO12 As Date

        ' The selected amounts map to record fields: J0001 to the 10-wide field 47, and J0011 to
        ' J0015 and J0017 to J0019 to fields 77 to 84 in that order.
        SQLSTR = "Select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ", tb1.TCD As tb1_TCD"
        SQLSTR += ", tb1.HCD As tb1_HCD"
        SQLSTR += ", tb1.J0001 As tb1_J0001"
        SQLSTR += ", tb1.J0011 As tb1_J0011"
        SQLSTR += ", tb1.J0012 As tb1_J0012"
        SQLSTR += ", tb1.J0013 As tb1_J0013"
        SQLSTR += ", tb1.J0014 As tb1_J0014"
        SQLSTR += ", tb1.J0015 As tb1_J0015"
        SQLSTR += ", tb1.J0017 As tb1_J0017"
        SQLSTR += ", tb1.J0018 As tb1_J0018"
        SQLSTR += ", tb1.J0019 As tb1_J0019"
        SQLSTR += ", tb1.NENDO  As tb1_NENDO "
        SQLSTR += ", tb1.TCD  As tb1_TCD "

        SQLSTR += " from JISY08F11C As tb1 "

        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD of the area; otherwise an HCD equality is added.
        ' The years are quoted with single quotes doubled, while TCD and HCD are inserted
        ' unquoted, so they must be numeric text.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR += " where " _
                         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                         & "  and " _
                         & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                         & " and  " _
                         & " tb1.DIV=60" & " " _
                         & "and  " _
                         & " EXISTS(SELECT HCD FROM 保険者マスタ" _
                         & " WHERE HCD = " _
                         & " tb1.HCD and TCD=tb1.TCD" _
                         & ") " _
                         & " and " _
                         & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                         & "   and" _
                         & "   HCD=tb1.HCD)=1 and" _
                         & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and" _
                         & " tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and" _
                         & " tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" _
                         & " tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Matches the branch above except for the tb1.HCD condition; a change to the shared
            ' filter has to be made in both branches and again in DJOY07013F13.
            SQLSTR += " where " _
                         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                         & "  and " _
                         & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                         & "  and " _
                         & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                         & "  and  " _
                         & " tb1.DIV=60" & " " _
                         & "and  " _
                         & " EXISTS(SELECT HCD FROM 保険者マスタ" _
                         & " WHERE HCD = " _
                         & " tb1.HCD and TCD=tb1.TCD" _
                         & ") " _
                         & " and " _
                         & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                         & "   and" _
                         & "   HCD=tb1.HCD)=1 and" _
                         & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and" _
                         & " tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and" _
                         & " tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" _
                         & " tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' False is set first, but any failure is rethrown as an exception, so a caller gets either
        ' True or an exception.
        DJOY07013F12 = False
        Try
            jisyDr12 = dbj.ExecuteSql2(SQLSTR)
            ' With no matching rows nothing is appended and OUTCNT keeps its value.
            If jisyDr12.HasRows = True Then
                Do Until jisyDr12.Read = False
                    NENDO12 = jisyDr12("tb1_NENDO")
                    sqlStr12 = ""
                    sqlStr12 += "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    sqlStr12 += " FROM JISY08F12C As t1"
                    sqlStr12 += " WHERE  t1.NENDO='" & NENDO12.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & jisyDr12("tb1_TCD") & " AND t1.HCD=" & jisyDr12("tb1_HCD")

                    ' The previous row's companion reader is disposed before the variable is
                    ' reused; the Finally block only reaches the last one.
                    If settaiDr12 IsNot Nothing Then settaiDr12.Dispose()
                    settaiDr12 = dbj.ExecuteSql2(sqlStr12)
                    ' The seven companion values default to "0", so a missing JISY08F12C row or a
                    ' NULL column still formats as zero. Indexes 0 to 6 are filled.
                    Dim ResData(7) As String
                    For k As Integer = 0 To 6
                        ResData(k) = "0"
                    Next
                    ' Only the first companion row is read; any further rows with the same key are
                    ' ignored.
                    If settaiDr12.HasRows = True Then
                        settaiDr12.Read()

                        If Not IsDBNull(settaiDr12("t1_J4501")) Then
                            ResData(0) = settaiDr12("t1_J4501")
                        End If


                        If Not IsDBNull(settaiDr12("t1_J4502")) Then
                            ResData(1) = settaiDr12("t1_J4502")
                        End If


                        If Not IsDBNull(settaiDr12("t1_J4503")) Then
                            ResData(2) = settaiDr12("t1_J4503")
                        End If


                        If Not IsDBNull(settaiDr12("t1_J4504")) Then
                            ResData(3) = settaiDr12("t1_J4504")
                        End If

                        If Not IsDBNull(settaiDr12("t1_J4505")) Then
                            ResData(4) = settaiDr12("t1_J4505")
                        End If

                        If Not IsDBNull(settaiDr12("t1_J4508")) Then
                            ResData(5) = settaiDr12("t1_J4508")
                        End If

                        If Not IsDBNull(settaiDr12("t1_J4509")) Then
                            ResData(6) = settaiDr12("t1_J4509")
                        End If
                    End If

                    ' These map the companion values in order to fields 85 to 91: J4501 to J4505,
                    ' then J4508 and J4509.
                    Dim J02011 As String = ResData(0)
                    Dim J02012 As String = ResData(1)
                    Dim J02013 As String = ResData(2)
                    Dim J02014 As String = ResData(3)
                    Dim J02015 As String = ResData(4)
                    Dim J02016 As String = ResData(5)
                    Dim J02017 As String = ResData(6)

                    ' OUTCNT is incremented before the resize, so the first record of a call lands
                    ' one column past the value OUTCNT had on entry. ReDim Preserve can only grow
                    ' the last dimension, which is why records are columns and fields are the
                    ' fixed first dimension 0 to 200.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Header fields: two-digit year (a 2023 date gives "23"), TCD padded to two
                    ' digits (5 gives "05"), HCD to three (7 gives "007"), record type "12" and
                    ' today's date as yyMMdd.
                    JISYFDW(0, OUTCNT) = Date.Parse(jisyDr12("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(jisyDr12("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(jisyDr12("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "12"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Field 5 is the DIV of the 保険者マスタ row for this HCD and TCD, fetched through
                    ' Refer2, converted with Val and written without padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jisyDr12("tb1_HCD") & " and TCD=" & jisyDr12("tb1_TCD"))).ToString("0")
                    ' Field 6 is a blank block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' When LenB of J0001 is below 10, spaces make up the difference (LenB 6 gets 4
                    ' spaces); a value at 10 or more is stored unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If((LenB(jisyDr12("tb1_J0001")) < 10), jisyDr12("tb1_J0001") & New String(" ", 10 - LenB(jisyDr12("tb1_J0001"))), jisyDr12("tb1_J0001"))
                    ' Each amount field is 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) and then the absolute value in 12 digits, so
                    ' 1234 gives "0000000001234" and -56 gives "-000000000056". These base-row
                    ' columns are not checked with IsDBNull, unlike the companion values.
                    JISYFDW(77, OUTCNT) = If(jisyDr12("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(jisyDr12("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(jisyDr12("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(jisyDr12("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(jisyDr12("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 0.5 gives
                    ' "0000000050000"; the sign test uses the unscaled value, which has the same
                    ' sign.
                    JISYFDW(82, OUTCNT) = If(jisyDr12("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(jisyDr12("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(jisyDr12("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyDr12("tb1_J0019"))).ToString("000000000000"))
                    ' The companion values are strings; the comparison with 0 and Decimal.Parse
                    ' convert them, so the "0" defaults give "0000000000000".
                    JISYFDW(85, OUTCNT) = If(J02011 >= 0, "0" & Math.Abs(Decimal.Parse(J02011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J02011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(J02012 >= 0, "0" & Math.Abs(Decimal.Parse(J02012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J02012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J02013 >= 0, "0" & Math.Abs(Decimal.Parse(J02013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J02013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J02014 >= 0, "0" & Math.Abs(Decimal.Parse(J02014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J02014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J02015 >= 0, "0" & Math.Abs(Decimal.Parse(J02015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J02015)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J02016 >= 0, "0" & Math.Abs(Decimal.Parse(J02016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J02016)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J02017 >= 0, "0" & Math.Abs(Decimal.Parse(J02017)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J02017)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' Prefixes the message with the function name and keeps the original exception as the
            ' inner one.
            Throw New Exception("DJOY07013F12 " & ex.Message, ex)
        Finally
            ' Disposing both readers here covers both the normal end and the error path.
            If settaiDr12 IsNot Nothing Then settaiDr12.Dispose()
            If Not jisyDr12 Is Nothing Then
                jisyDr12.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped the loop.
        DJOY07013F12 = True
    End Function

    Public Function DJOY07013F13(ByVal g開始年度 As String _
                          , ByVal g終了年度 As String _
                          , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                          , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' One reader is enough here: the flags come from joins in the same query, so no lookup is
        ' made per row.
        Dim jisyDr13 As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim NENDO13 As Date

        SQLSTR = "Select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ", tb1.TCD As tb1_TCD"
        SQLSTR += ", tb1.HCD As tb1_HCD"
        ' Each W alias is another JISY08F11C row with the same year, TCD and HCD but a different
        ' DIV; its 入力フラグ fills one of twelve flag positions.
        SQLSTR += ",W01.入力フラグ AS W01F"
        SQLSTR += ",W02.入力フラグ AS W02F"
        SQLSTR += ",W03.入力フラグ AS W03F"
        SQLSTR += ",W04.入力フラグ AS W04F"
        SQLSTR += ",W05.入力フラグ AS W05F"
        SQLSTR += ",W06.入力フラグ AS W06F"
        SQLSTR += ",W07.入力フラグ AS W07F"
        SQLSTR += ",W08.入力フラグ AS W08F"
        SQLSTR += ",W09.入力フラグ AS W09F"
        SQLSTR += ",W10.入力フラグ AS W10F"
        SQLSTR += ",W11.入力フラグ AS W11F"
        SQLSTR += ",W12.入力フラグ AS W12F"

        SQLSTR += " from JISY08F11C As tb1 "

        ' LEFT JOIN keeps the base row when a sibling DIV row is missing; that flag comes back
        ' NULL and later becomes "0". Join order fixes flag order: DIV 13, 14, 15, 28, 29, 30, 43,
        ' 44, 45, 58, 59, 60. W12 uses DIV 60, the base row's own DIV, so it always matches at
        ' least the base row itself.
        SQLSTR += " LEFT JOIN JISY08F11C AS W01"
        SQLSTR += "  ON(W01.NENDO=tb1.NENDO AND W01.TCD=tb1.TCD AND W01.HCD=tb1.HCD AND W01.DIV=13)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W02"
        SQLSTR += "  ON(W02.NENDO=tb1.NENDO AND W02.TCD=tb1.TCD AND W02.HCD=tb1.HCD AND W02.DIV=14)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W03"
        SQLSTR += "  ON(W03.NENDO=tb1.NENDO AND W03.TCD=tb1.TCD AND W03.HCD=tb1.HCD AND W03.DIV=15)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W04"
        SQLSTR += "  ON(W04.NENDO=tb1.NENDO AND W04.TCD=tb1.TCD AND W04.HCD=tb1.HCD AND W04.DIV=28)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W05"
        SQLSTR += "  ON(W05.NENDO=tb1.NENDO AND W05.TCD=tb1.TCD AND W05.HCD=tb1.HCD AND W05.DIV=29)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W06"
        SQLSTR += "  ON(W06.NENDO=tb1.NENDO AND W06.TCD=tb1.TCD AND W06.HCD=tb1.HCD AND W06.DIV=30)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W07"
        SQLSTR += "  ON(W07.NENDO=tb1.NENDO AND W07.TCD=tb1.TCD AND W07.HCD=tb1.HCD AND W07.DIV=43)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W08"
        SQLSTR += "  ON(W08.NENDO=tb1.NENDO AND W08.TCD=tb1.TCD AND W08.HCD=tb1.HCD AND W08.DIV=44)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W09"
        SQLSTR += "  ON(W09.NENDO=tb1.NENDO AND W09.TCD=tb1.TCD AND W09.HCD=tb1.HCD AND W09.DIV=45)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W10"
        SQLSTR += "  ON(W10.NENDO=tb1.NENDO AND W10.TCD=tb1.TCD AND W10.HCD=tb1.HCD AND W10.DIV=58)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W11"
        SQLSTR += "  ON(W11.NENDO=tb1.NENDO AND W11.TCD=tb1.TCD AND W11.HCD=tb1.HCD AND W11.DIV=59)"
        SQLSTR += " LEFT JOIN JISY08F11C AS W12"
        SQLSTR += "  ON(W12.NENDO=tb1.NENDO AND W12.TCD=tb1.TCD AND W12.HCD=tb1.HCD AND W12.DIV=60)"

        ' Same filter and same two branches as in DJOY07013F12, including the unquoted TCD and
        ' HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR += " where " _
                         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                         & "  and " _
                         & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                         & " and  " _
                         & " tb1.DIV=60" & " " _
                         & "and  " _
                         & " EXISTS(SELECT HCD FROM 保険者マスタ" _
                         & " WHERE HCD = " _
                         & " tb1.HCD and TCD=tb1.TCD" _
                         & ") " _
                         & " and " _
                         & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                         & "   and" _
                         & "   HCD=tb1.HCD)=1 and" _
                         & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and" _
                         & " tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and" _
                         & " tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" _
                         & " tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQLSTR += " where " _
                         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                         & "  and " _
                         & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                         & "  and " _
                         & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                         & "  and  " _
                         & " tb1.DIV=60" & " " _
                         & "and  " _
                         & " EXISTS(SELECT HCD FROM 保険者マスタ" _
                         & " WHERE HCD = " _
                         & " tb1.HCD and TCD=tb1.TCD" _
                         & ") " _
                         & " and " _
                         & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                         & "   and" _
                         & "   HCD=tb1.HCD)=1 and" _
                         & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and" _
                         & " tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and" _
                         & " tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" _
                         & " tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' Grouping on the key and all twelve flags merges rows that join identically, as when a
        ' sibling DIV has duplicate rows with equal flags; duplicates whose flags differ still
        ' yield separate records. The grouping names the select aliases rather than the columns.
        SQLSTR += "group by tb1_NENDO,tb1_TCD,tb1_HCD,W01F,W02F,W03F,W04F,W05F,W06F,W07F,W08F,W09F,W10F,W11F,W12F"

        DJOY07013F13 = False
        Try
            jisyDr13 = dbj.ExecuteSql2(SQLSTR)
            If jisyDr13.HasRows = True Then
                Do Until jisyDr13.Read = False
                    NENDO13 = jisyDr13("tb1_NENDO")

                    ' Twelve flags default to "0"; index i holds the flag of W01 plus i, so index
                    ' 0 is DIV 13 and index 11 is DIV 60.
                    Dim Flgs13(12) As String
                    For I = 0 To 11
                        Flgs13(I) = "0"
                    Next

                    If Not IsDBNull(jisyDr13("W01F")) Then
                        Flgs13(0) = jisyDr13("W01F")
                    End If
                    If Not IsDBNull(jisyDr13("W02F")) Then
                        Flgs13(1) = jisyDr13("W02F")
                    End If
                    If Not IsDBNull(jisyDr13("W03F")) Then
                        Flgs13(2) = jisyDr13("W03F")
                    End If
                    If Not IsDBNull(jisyDr13("W04F")) Then
                        Flgs13(3) = jisyDr13("W04F")
                    End If
                    If Not IsDBNull(jisyDr13("W05F")) Then
                        Flgs13(4) = jisyDr13("W05F")
                    End If
                    If Not IsDBNull(jisyDr13("W06F")) Then
                        Flgs13(5) = jisyDr13("W06F")
                    End If
                    If Not IsDBNull(jisyDr13("W07F")) Then
                        Flgs13(6) = jisyDr13("W07F")
                    End If
                    If Not IsDBNull(jisyDr13("W08F")) Then
                        Flgs13(7) = jisyDr13("W08F")
                    End If
                    If Not IsDBNull(jisyDr13("W09F")) Then
                        Flgs13(8) = jisyDr13("W09F")
                    End If
                    If Not IsDBNull(jisyDr13("W10F")) Then
                        Flgs13(9) = jisyDr13("W10F")
                    End If
                    If Not IsDBNull(jisyDr13("W11F")) Then
                        Flgs13(10) = jisyDr13("W11F")
                    End If
                    If Not IsDBNull(jisyDr13("W12F")) Then
                        Flgs13(11) = jisyDr13("W12F")
                    End If

                    ' Appends one column the same way as for type 12, with record type "13" in
                    ' field 3 and fields 0 to 6 filled the same way.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    JISYFDW(0, OUTCNT) = Date.Parse(jisyDr13("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(jisyDr13("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(jisyDr13("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "13"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jisyDr13("tb1_HCD") & " and TCD=" & jisyDr13("tb1_TCD"))).ToString("0")

                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Field 77 is built by appending the flags from W01 to W12 onto the newly
                    ' added slot, so with one-character flags it is 12 characters; if only W01 and
                    ' W12 exist with flag "1", it reads "100000000001".
                    For I = 0 To 11
                        JISYFDW(77, OUTCNT) = JISYFDW(77, OUTCNT) & Flgs13(I)
                    Next

                Loop
            End If

        Catch ex As Exception
            ' Prefixes the message with the function name and keeps the original exception as the
            ' inner one.
            Throw New Exception("DJOY07013F13 " & ex.Message, ex)
        Finally
            ' Runs on both the normal and the error path, so the reader is released whether or not
            ' the loop finished.
            If Not jisyDr13 Is Nothing Then
                jisyDr13.Dispose()
            End If

        End Try

        ' Reached only when every row was appended without an exception.
        DJOY07013F13 = True
    End Function
End Class
