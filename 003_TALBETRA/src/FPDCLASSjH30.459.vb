' Builds fixed-width report records from JISY08F11C, one record for each summary row (DIV 31) in a
' range of years for one TCD. DJOY07013F07 first selects the summary rows, optionally narrowed to
' one HCD. It keeps only insurers present in 保険者マスタ, flagged J_FPD=1 in 報告マスタ and not coded 901 to
' 914. For each summary row it runs a second query for the six detail rows (DIV 32 to 37) that
' share its NENDO, TCD and HCD, and stages their values in a 55-slot string buffer. It then
' appends one record to the two-dimensional array JISYFDW and bumps OUTCNT, filling header fields,
' 10-wide text fields and 13-character signed amounts. Both readers are disposed in Finally, and
' any failure is rethrown with the method name prefixed.
Imports System
Imports System.Web.Security.AntiXss
Imports System.Web.HttpServerUtility
Imports System.Web.UI.Page
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Partial Public Class FPDCLASSjH30
    '                                    ｶｸﾆﾝｹｲ被保険者の状況ZJ報告(自治体)
    Public Function DJOY07013F07(ByVal g開始年度 As String,
                                        ByVal g終了年度 As String,
                                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                        ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) _
                                        As Boolean

        ' jrs1 carries the summary rows and stays open for the whole loop. jrs2 is reopened once
        ' per summary row. Both are declared outside the Try so the Finally block can dispose
        ' whichever was opened.
        Dim jrs1 As OdbcDataReader = Nothing
        Dim jrs2 As OdbcDataReader = Nothing
        ' SQLtxt is built once before the loop. SQLtxt2 is rebuilt from empty for every summary
        ' row because it embeds that row's key.
        Dim SQLtxt As String = ""
        Dim SQLtxt2 As String = ""

        ' The function is set to True only after the loop completes, and every exception is
        ' rethrown from the Catch. A caller therefore sees either True or an exception, never a
        ' normal False return.
        DJOY07013F07 = False

        ' The tb1_ aliases are the names the loop reads back. J0001 is treated as a text field,
        ' and J0011 to J0015 and J0017 to J0019 are treated as amounts; J0016 is not selected.
        SQLtxt = "Select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ", tb1.TCD As tb1_TCD"
        SQLtxt = SQLtxt & ", tb1.HCD As tb1_HCD"
        SQLtxt = SQLtxt & ", tb1.J0001 As tb1_J0001"
        SQLtxt = SQLtxt & ", tb1.J0011 As tb1_J0011"
        SQLtxt = SQLtxt & ", tb1.J0012 As tb1_J0012"
        SQLtxt = SQLtxt & ", tb1.J0013 As tb1_J0013"
        SQLtxt = SQLtxt & ", tb1.J0014 As tb1_J0014"
        SQLtxt = SQLtxt & ", tb1.J0015 As tb1_J0015"
        SQLtxt = SQLtxt & ", tb1.J0017 As tb1_J0017"
        SQLtxt = SQLtxt & ", tb1.J0018 As tb1_J0018"
        SQLtxt = SQLtxt & ", tb1.J0019 As tb1_J0019"

        SQLtxt = SQLtxt & ", tb1.NENDO  As tb1_NENDO "
        SQLtxt = SQLtxt & ", tb1.TCD  As tb1_TCD "
        SQLtxt = SQLtxt & ", tb1.HCD  As tb1_HCD "

        ' Both branches apply the same filters except the HCD test. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ takes
        ' every qualifying insurer of the TCD, and any other value adds an exact HCD match.
        SQLtxt = SQLtxt & " from JISY08F11C As tb1 "
        ' The year bounds become quoted SQL literals with each single quote doubled, so A'B is
        ' written as 'A''B'. The TCD goes through Val, so "13" gives 13, while "" or non-numeric
        ' text gives 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLtxt = SQLtxt & " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and " _
                        & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                        & " and " _
                        & "  tb1.DIV=31" _
                        & " and " _
                        & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and " _
                        & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                        & " and " _
                        & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val also drops leading zeros from the insurer number: "012" is written as
            ' tb1.HCD=12, unquoted. The exclusion list, by contrast, compares HCD with the quoted
            ' literals '901' to '914'.
            SQLtxt = SQLtxt & " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and " _
                        & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                        & "  and " _
                        & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " _
                        & "  and " _
                        & "  tb1.DIV=31" _
                        & " and " _
                        & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and " _
                        & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                        & " and " _
                        & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' Everything that touches the database is inside the Try. The SQL text above is only
        ' built, never executed, before it.
        Try
            'メインＳＱＬ
            jrs1 = dbj.ExecuteSql2(SQLtxt)
            ' When the summary query returns nothing, the loop is skipped. Nothing is appended to
            ' JISYFDW, OUTCNT is unchanged and the function still returns True.
            If jrs1.HasRows = True Then
                Do While jrs1.Read() = True
                    ' NENDO is read as a Date so the detail query can re-render it with a fixed
                    ' yyyy/MM/dd pattern. In a .NET custom format the "/" is replaced by the
                    ' current culture's date separator.
                    Dim _w_NENDO As Date = jrs1("tb1_NENDO")
                    SQLtxt2 = ""
                    ' The same table is aliased six times, once per detail division. Each alias
                    ' contributes the nine columns J0001, J0011 to J0015 and J0017 to J0019 under
                    ' a t1_ to t6_ prefix, 54 columns in all.
                    SQLtxt2 = SQLtxt2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQLtxt2 = SQLtxt2 & " FROM JISY08F11C As t1,JISY08F11C As t2,JISY08F11C As t3,JISY08F11C As t4,JISY08F11C As t5,JISY08F11C As t6"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the key
                    ' of the current summary row. The join can therefore only return rows for that
                    ' one year and insurer.
                    SQLtxt2 = SQLtxt2 & " WHERE " _
                                & "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND " _
                                & "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND " _
                                & "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND " _
                                & "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND " _
                                & "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                                & " t1.NENDO='" & _w_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & jrs1("tb1_TCD") & " AND t1.HCD=" & jrs1("tb1_HCD")
                    ' The database evaluates each sum, so the aliases select DIV 32 to 37 in
                    ' order. For example, t4 gets 04+31 = 35, one of the six divisions after the
                    ' 31 used by the summary query.
                    SQLtxt2 = SQLtxt2 & " AND t1.DIV=01+31 AND t2.DIV=02+31 AND t3.DIV=03+31 AND t4.DIV=04+31 AND t5.DIV=05+31 AND t6.DIV=06+31"
                    ' The reader from the previous summary row is disposed before the variable is
                    ' reused. The reader of the last row is left for the Finally block.
                    If jrs2 IsNot Nothing Then jrs2.Dispose()
                    ' jrs2 is opened while jrs1 is still being read, so two readers from dbj are
                    ' live at once during each pass.
                    jrs2 = dbj.ExecuteSql2(SQLtxt2)


                    ' The 55 slots run from 0 to 54. Detail group t, column position p goes to
                    ' slot 9*(t-1)+p, with positions in the order J0001, J0011, J0012, J0013,
                    ' J0014, J0015, J0017, J0018, J0019. For example, t3 J0014 lands in 9*2+4 =
                    ' 22, and slot 54 is never written or read.
                    Dim _w_DATA(54) As String
                    ' Only the amount slots other than J0017 are preset to "0". The J0001 slots
                    ' (0, 9, 18, 27, 36, 45) and the J0017 slots (6, 15, 24, 33, 42, 51) stay
                    ' Nothing when the detail row is absent or the column is NULL.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        _w_DATA(k) = "0"
                    Next

                    ' The six detail rows are inner-joined. If any of DIV 32 to 37 is absent for
                    ' this year and insurer, no row comes back and every slot keeps its start value
                    ' ("0" for the amounts). Only
                    ' the first joined row is read.
                    If jrs2.HasRows = True AndAlso jrs2.Read() = True Then
                        ' A NULL column leaves its slot at its start value, so an unscaled amount
                        ' is written as zero.
                        If IsDBNull(jrs2("t1_J0001")) = False Then
                            ' Group 1 (alias t1, DIV 32) fills slots 0 to 8. The column value is
                            ' converted to String on assignment.
                            _w_DATA( 0) = jrs2("t1_J0001")
                        End If
                        If IsDBNull(jrs2("t1_J0011")) = False Then
                            _w_DATA( 1) = jrs2("t1_J0011")
                        End If
                        If IsDBNull(jrs2("t1_J0012")) = False Then
                            _w_DATA( 2) = jrs2("t1_J0012")
                        End If
                        If IsDBNull(jrs2("t1_J0013")) = False Then
                            _w_DATA( 3) = jrs2("t1_J0013")
                        End If
                        If IsDBNull(jrs2("t1_J0014")) = False Then
                            _w_DATA( 4) = jrs2("t1_J0014")
                        End If
                        If IsDBNull(jrs2("t1_J0015")) = False Then
                            _w_DATA( 5) = jrs2("t1_J0015")
                        End If
                        If IsDBNull(jrs2("t1_J0017")) = False Then
                            ' J0017 of group 1 goes to slot 6, one of the slots left unpreset
                            ' above.
                            _w_DATA( 6) = jrs2("t1_J0017")
                        End If
                        If IsDBNull(jrs2("t1_J0018")) = False Then
                            _w_DATA( 7) = jrs2("t1_J0018")
                        End If
                        If IsDBNull(jrs2("t1_J0019")) = False Then
                            _w_DATA( 8) = jrs2("t1_J0019")
                        End If

                        ' Group 2 (alias t2, DIV 33) starts at slot 9 and fills slots 9 to 17 in
                        ' the same column order.
                        If IsDBNull(jrs2("t2_J0001")) = False Then
                            _w_DATA( 9) = jrs2("t2_J0001")
                        End If
                        If IsDBNull(jrs2("t2_J0011")) = False Then
                            _w_DATA(10) = jrs2("t2_J0011")
                        End If
                        If IsDBNull(jrs2("t2_J0012")) = False Then
                            _w_DATA(11) = jrs2("t2_J0012")
                        End If
                        If IsDBNull(jrs2("t2_J0013")) = False Then
                            _w_DATA(12) = jrs2("t2_J0013")
                        End If
                        If IsDBNull(jrs2("t2_J0014")) = False Then
                            _w_DATA(13) = jrs2("t2_J0014")
                        End If
                        If IsDBNull(jrs2("t2_J0015")) = False Then
                            _w_DATA(14) = jrs2("t2_J0015")
                        End If
                        If IsDBNull(jrs2("t2_J0017")) = False Then
                            _w_DATA(15) = jrs2("t2_J0017")
                        End If
                        If IsDBNull(jrs2("t2_J0018")) = False Then
                            _w_DATA(16) = jrs2("t2_J0018")
                        End If
                        If IsDBNull(jrs2("t2_J0019")) = False Then
                            _w_DATA(17) = jrs2("t2_J0019")
                        End If

                        ' Group 3 (alias t3, DIV 34) fills slots 18 to 26.
                        If IsDBNull(jrs2("t3_J0001")) = False Then
                            _w_DATA(18) = jrs2("t3_J0001")
                        End If
                        If IsDBNull(jrs2("t3_J0011")) = False Then
                            _w_DATA(19) = jrs2("t3_J0011")
                        End If
                        If IsDBNull(jrs2("t3_J0012")) = False Then
                            _w_DATA(20) = jrs2("t3_J0012")
                        End If
                        If IsDBNull(jrs2("t3_J0013")) = False Then
                            _w_DATA(21) = jrs2("t3_J0013")
                        End If
                        If IsDBNull(jrs2("t3_J0014")) = False Then
                            _w_DATA(22) = jrs2("t3_J0014")
                        End If
                        If IsDBNull(jrs2("t3_J0015")) = False Then
                            _w_DATA(23) = jrs2("t3_J0015")
                        End If
                        If IsDBNull(jrs2("t3_J0017")) = False Then
                            _w_DATA(24) = jrs2("t3_J0017")
                        End If
                        If IsDBNull(jrs2("t3_J0018")) = False Then
                            _w_DATA(25) = jrs2("t3_J0018")
                        End If
                        If IsDBNull(jrs2("t3_J0019")) = False Then
                            _w_DATA(26) = jrs2("t3_J0019")
                        End If

                        ' Group 4 (alias t4, DIV 35) fills slots 27 to 35.
                        If IsDBNull(jrs2("t4_J0001")) = False Then
                            _w_DATA(27) = jrs2("t4_J0001")
                        End If
                        If IsDBNull(jrs2("t4_J0011")) = False Then
                            _w_DATA(28) = jrs2("t4_J0011")
                        End If
                        If IsDBNull(jrs2("t4_J0012")) = False Then
                            _w_DATA(29) = jrs2("t4_J0012")
                        End If
                        If IsDBNull(jrs2("t4_J0013")) = False Then
                            _w_DATA(30) = jrs2("t4_J0013")
                        End If
                        If IsDBNull(jrs2("t4_J0014")) = False Then
                            _w_DATA(31) = jrs2("t4_J0014")
                        End If
                        If IsDBNull(jrs2("t4_J0015")) = False Then
                            _w_DATA(32) = jrs2("t4_J0015")
                        End If
                        If IsDBNull(jrs2("t4_J0017")) = False Then
                            _w_DATA(33) = jrs2("t4_J0017")
                        End If
                        If IsDBNull(jrs2("t4_J0018")) = False Then
                            _w_DATA(34) = jrs2("t4_J0018")
                        End If
                        If IsDBNull(jrs2("t4_J0019")) = False Then
                            _w_DATA(35) = jrs2("t4_J0019")
                        End If

                        ' Group 5 (alias t5, DIV 36) fills slots 36 to 44.
                        If IsDBNull(jrs2("t5_J0001")) = False Then
                            _w_DATA(36) = jrs2("t5_J0001")
                        End If
                        If IsDBNull(jrs2("t5_J0011")) = False Then
                            _w_DATA(37) = jrs2("t5_J0011")
                        End If
                        If IsDBNull(jrs2("t5_J0012")) = False Then
                            _w_DATA(38) = jrs2("t5_J0012")
                        End If
                        If IsDBNull(jrs2("t5_J0013")) = False Then
                            _w_DATA(39) = jrs2("t5_J0013")
                        End If
                        If IsDBNull(jrs2("t5_J0014")) = False Then
                            _w_DATA(40) = jrs2("t5_J0014")
                        End If
                        If IsDBNull(jrs2("t5_J0015")) = False Then
                            _w_DATA(41) = jrs2("t5_J0015")
                        End If
                        If IsDBNull(jrs2("t5_J0017")) = False Then
                            _w_DATA(42) = jrs2("t5_J0017")
                        End If
                        If IsDBNull(jrs2("t5_J0018")) = False Then
                            _w_DATA(43) = jrs2("t5_J0018")
                        End If
                        If IsDBNull(jrs2("t5_J0019")) = False Then
                            _w_DATA(44) = jrs2("t5_J0019")
                        End If

                        ' Group 6 (alias t6, DIV 37) fills slots 45 to 53, the last slots read
                        ' from the buffer.
                        If IsDBNull(jrs2("t6_J0001")) = False Then
                            _w_DATA(45) = jrs2("t6_J0001")
                        End If
                        If IsDBNull(jrs2("t6_J0011")) = False Then
                            _w_DATA(46) = jrs2("t6_J0011")
                        End If
                        If IsDBNull(jrs2("t6_J0012")) = False Then
                            _w_DATA(47) = jrs2("t6_J0012")
                        End If
                        If IsDBNull(jrs2("t6_J0013")) = False Then
                            _w_DATA(48) = jrs2("t6_J0013")
                        End If
                        If IsDBNull(jrs2("t6_J0014")) = False Then
                            _w_DATA(49) = jrs2("t6_J0014")
                        End If
                        If IsDBNull(jrs2("t6_J0015")) = False Then
                            _w_DATA(50) = jrs2("t6_J0015")
                        End If
                        If IsDBNull(jrs2("t6_J0017")) = False Then
                            _w_DATA(51) = jrs2("t6_J0017")
                        End If
                        If IsDBNull(jrs2("t6_J0018")) = False Then
                            _w_DATA(52) = jrs2("t6_J0018")
                        End If
                        If IsDBNull(jrs2("t6_J0019")) = False Then
                            _w_DATA(53) = jrs2("t6_J0019")
                        End If
                    End If


                    ' The buffer is unpacked into named locals, where the digit is the detail
                    ' group and the suffix is the column. These locals are only read by the record
                    ' assignments below.
                    Dim _w_DATA1_0 As String = _w_DATA(0)
                    Dim _w_DATA2_0 As String = _w_DATA(9)
                    Dim _w_DATA3_0 As String = _w_DATA(18)
                    Dim _w_DATA4_0 As String = _w_DATA(27)
                    Dim _w_DATA5_0 As String = _w_DATA(36)
                    Dim _w_DATA6_0 As String = _w_DATA(45)


                    ' The J0011 locals read slots 1, 10, 19, 28, 37 and 46, which are 9 apart, one
                    ' per group.
                    Dim _w_DATA1_J0011 As String = _w_DATA(1)
                    Dim _w_DATA2_J0011 As String = _w_DATA(10)
                    Dim _w_DATA3_J0011 As String = _w_DATA(19)
                    Dim _w_DATA4_J0011 As String = _w_DATA(28)
                    Dim _w_DATA5_J0011 As String = _w_DATA(37)
                    Dim _w_DATA6_J0011 As String = _w_DATA(46)

                    Dim _w_DATA1_J0012 As String = _w_DATA(2)
                    Dim _w_DATA2_J0012 As String = _w_DATA(11)
                    Dim _w_DATA3_J0012 As String = _w_DATA(20)
                    Dim _w_DATA4_J0012 As String = _w_DATA(29)
                    Dim _w_DATA5_J0012 As String = _w_DATA(38)
                    Dim _w_DATA6_J0012 As String = _w_DATA(47)

                    Dim _w_DATA1_J0013 As String = _w_DATA(3)
                    Dim _w_DATA2_J0013 As String = _w_DATA(12)
                    Dim _w_DATA3_J0013 As String = _w_DATA(21)
                    Dim _w_DATA4_J0013 As String = _w_DATA(30)
                    Dim _w_DATA5_J0013 As String = _w_DATA(39)
                    Dim _w_DATA6_J0013 As String = _w_DATA(48)

                    Dim _w_DATA1_J0014 As String = _w_DATA(4)
                    Dim _w_DATA2_J0014 As String = _w_DATA(13)
                    Dim _w_DATA3_J0014 As String = _w_DATA(22)
                    Dim _w_DATA4_J0014 As String = _w_DATA(31)
                    Dim _w_DATA5_J0014 As String = _w_DATA(40)
                    Dim _w_DATA6_J0014 As String = _w_DATA(49)

                    Dim _w_DATA1_J0015 As String = _w_DATA(5)
                    Dim _w_DATA2_J0015 As String = _w_DATA(14)
                    Dim _w_DATA3_J0015 As String = _w_DATA(23)
                    Dim _w_DATA4_J0015 As String = _w_DATA(32)
                    Dim _w_DATA5_J0015 As String = _w_DATA(41)
                    Dim _w_DATA6_J0015 As String = _w_DATA(50)

                    ' The J0017 locals read slots 6, 15, 24, 33, 42 and 51. These may still be
                    ' Nothing, not "0", when their detail value was absent.
                    Dim _w_DATA1_J0017 As String = _w_DATA(6)
                    Dim _w_DATA2_J0017 As String = _w_DATA(15)
                    Dim _w_DATA3_J0017 As String = _w_DATA(24)
                    Dim _w_DATA4_J0017 As String = _w_DATA(33)
                    Dim _w_DATA5_J0017 As String = _w_DATA(42)
                    Dim _w_DATA6_J0017 As String = _w_DATA(51)

                    Dim _w_DATA1_J0018 As String = _w_DATA(7)
                    Dim _w_DATA2_J0018 As String = _w_DATA(16)
                    Dim _w_DATA3_J0018 As String = _w_DATA(25)
                    Dim _w_DATA4_J0018 As String = _w_DATA(34)
                    Dim _w_DATA5_J0018 As String = _w_DATA(43)
                    Dim _w_DATA6_J0018 As String = _w_DATA(52)

                    Dim _w_DATA1_J0019 As String = _w_DATA(8)
                    Dim _w_DATA2_J0019 As String = _w_DATA(17)
                    Dim _w_DATA3_J0019 As String = _w_DATA(26)
                    Dim _w_DATA4_J0019 As String = _w_DATA(35)
                    Dim _w_DATA5_J0019 As String = _w_DATA(44)
                    Dim _w_DATA6_J0019 As String = _w_DATA(53)

                    ' OUTCNT and JISYFDW persist beyond this call, so each call appends after the
                    ' records already there. The increment comes first, so the new record occupies
                    ' the index OUTCNT now holds.
                    OUTCNT = OUTCNT + 1                 'ﾃﾞｰﾀ件数
                    ' ReDim Preserve may change only the last bound, so the field dimension stays
                    ' at 201 entries (0 to 200) while the record dimension grows by one. Fields
                    ' this method never sets (7 to 46, 54 to 76, 133 to 200) remain Nothing in the
                    ' new record.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the two-digit year of the summary row's NENDO, produced by
                    ' parsing the value again and formatting it with "yy".
                    JISYFDW(0, OUTCNT) = Date.Parse(jrs1("tb1_NENDO")).ToString("yy")
                    ' TCD and HCD are zero-padded to 2 and 3 digits: TCD 7 becomes "07" and HCD 12
                    ' becomes "012". Wider numbers print in full.
                    JISYFDW(1, OUTCNT) = (Val(jrs1("tb1_TCD"))).ToString("00")
                    JISYFDW(2, OUTCNT) = (Val(jrs1("tb1_HCD"))).ToString("000")
                    ' The same "07" is written into every record this method appends.
                    JISYFDW(3, OUTCNT) = "07"                                           '固定
                    ' Field 4 takes the run date from the system clock, not NENDO, so records
                    ' built on different days differ here.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Slot 5 is the DIV that Refer2 returns from 保険者マスタ for this HCD and TCD,
                    ' passed through Val, so a non-numeric result becomes "0".
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & jrs1("tb1_HCD") & " and TCD=" & jrs1("tb1_TCD")))).ToString("0")
                    ' Field 6 is a run of 84 spaces, written the same in every record.
                    JISYFDW(6, OUTCNT) = Space(84)

                    '0011  '被保険者数　 
                    JISYFDW(47, OUTCNT) = If(modString.LenB(jrs1("tb1_J0001")) < 10, jrs1("tb1_J0001") & Space(10 - modString.LenB(jrs1("tb1_J0001"))), jrs1("tb1_J0001"))
                    ' Each amount becomes a sign character plus at least 12 digits: "0" for a
                    ' value of zero or more, "-" for a negative one, then the absolute value. For
                    ' example, 1234 gives "0000000001234" and -56 gives "-000000000056". The
                    ' format rounds fractions to whole numbers, and magnitudes of 10^12 or more
                    ' produce more than 12 digits.
                    JISYFDW(77, OUTCNT) = If(jrs1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(jrs1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jrs1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(jrs1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(jrs1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jrs1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(jrs1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(jrs1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jrs1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(jrs1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(jrs1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jrs1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(jrs1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(jrs1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jrs1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, while the sign test uses
                    ' the unscaled value. For example, 0.12345 gives "0000000012345" and -1.5
                    ' gives "-000000150000".
                    JISYFDW(82, OUTCNT) = If(jrs1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(jrs1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jrs1("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 and J0019 return to the unscaled pattern used for J0011 to J0015.
                    JISYFDW(83, OUTCNT) = If(jrs1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(jrs1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jrs1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(jrs1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(jrs1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jrs1("tb1_J0019"))).ToString("000000000000"))

                    ' Detail group t writes its text value to field 47+t and its eight amounts to
                    ' fields 77+8t to 84+8t. For group 1 that is field 48 and fields 85 to 92, and
                    ' the summary row's own amounts sit in 77 to 84.
                    JISYFDW(48, OUTCNT) = If(modString.LenB(_w_DATA1_0) < 10, _w_DATA1_0 & Space(10 - modString.LenB(_w_DATA1_0)), _w_DATA1_0)
                    JISYFDW(85, OUTCNT) = If(_w_DATA1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA1_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(_w_DATA1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA1_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(_w_DATA1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA1_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(_w_DATA1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA1_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(_w_DATA1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA1_J0015)).ToString("000000000000"))
                    ' The detail J0017 gets the same 100000 scaling as the summary J0017, so all
                    ' seven J0017 fields (82, 90, 98, 106, 114, 122, 130) share one unit.
                    JISYFDW(90, OUTCNT) = If(_w_DATA1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA1_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(_w_DATA1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA1_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(_w_DATA1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA1_J0019)).ToString("000000000000"))

                    ' Group 2 (DIV 33) uses text field 49 and amount fields 93 to 100. For
                    ' example, its J0011 lands in 77+8*2 = 93.
                    JISYFDW(49, OUTCNT) = If(modString.LenB(_w_DATA2_0) < 10, _w_DATA2_0 & Space(10 - modString.LenB(_w_DATA2_0)), _w_DATA2_0)
                    JISYFDW(93, OUTCNT) = If(_w_DATA2_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA2_J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(_w_DATA2_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA2_J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(_w_DATA2_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA2_J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(_w_DATA2_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA2_J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(_w_DATA2_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA2_J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(_w_DATA2_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA2_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA2_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(_w_DATA2_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA2_J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(_w_DATA2_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA2_J0019)).ToString("000000000000"))

                    ' Group 3 (DIV 34) uses text field 50 and amount fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(modString.LenB(_w_DATA3_0) < 10, _w_DATA3_0 & Space(10 - modString.LenB(_w_DATA3_0)), _w_DATA3_0)
                    JISYFDW(101, OUTCNT) = If(_w_DATA3_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA3_J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(_w_DATA3_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA3_J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(_w_DATA3_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA3_J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(_w_DATA3_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA3_J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(_w_DATA3_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA3_J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(_w_DATA3_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA3_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA3_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(_w_DATA3_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA3_J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(_w_DATA3_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA3_J0019)).ToString("000000000000"))

                    ' Group 4 (DIV 35) uses text field 51 and amount fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(modString.LenB(_w_DATA4_0) < 10, _w_DATA4_0 & Space(10 - modString.LenB(_w_DATA4_0)), _w_DATA4_0)
                    JISYFDW(109, OUTCNT) = If(_w_DATA4_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA4_J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(_w_DATA4_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA4_J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(_w_DATA4_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA4_J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(_w_DATA4_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA4_J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(_w_DATA4_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA4_J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(_w_DATA4_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA4_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA4_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(_w_DATA4_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA4_J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(_w_DATA4_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA4_J0019)).ToString("000000000000"))

                    ' Group 5 (DIV 36) uses text field 52 and amount fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(modString.LenB(_w_DATA5_0) < 10, _w_DATA5_0 & Space(10 - modString.LenB(_w_DATA5_0)), _w_DATA5_0)
                    JISYFDW(117, OUTCNT) = If(_w_DATA5_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA5_J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(_w_DATA5_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA5_J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(_w_DATA5_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA5_J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(_w_DATA5_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA5_J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(_w_DATA5_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA5_J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(_w_DATA5_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA5_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA5_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(_w_DATA5_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA5_J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(_w_DATA5_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA5_J0019)).ToString("000000000000"))

                    ' Group 6 (DIV 37) uses text field 53 and amount fields 125 to 132. Field 132
                    ' is the highest field this method fills.
                    JISYFDW(53, OUTCNT) = If(modString.LenB(_w_DATA6_0) < 10, _w_DATA6_0 & Space(10 - modString.LenB(_w_DATA6_0)), _w_DATA6_0)
                    JISYFDW(125, OUTCNT) = If(_w_DATA6_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA6_J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(_w_DATA6_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA6_J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(_w_DATA6_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA6_J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(_w_DATA6_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA6_J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(_w_DATA6_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA6_J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(_w_DATA6_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA6_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA6_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(_w_DATA6_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA6_J0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(_w_DATA6_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(_w_DATA6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(_w_DATA6_J0019)).ToString("000000000000"))

                Loop
            End If


        Catch ex As Exception
            ' The original exception is kept as the inner exception under a message prefixed with
            ' the method name. Records appended and OUTCNT increments made before the failure are
            ' not undone.
            Throw New Exception("DJOY07013F07 " & ex.Message, ex)
        Finally
            ' jrs2 is disposed before jrs1. Each is checked for Nothing first because a failure
            ' can happen before either reader is opened.
            If jrs2 IsNot Nothing Then jrs2.Dispose()
            If Not jrs1 Is Nothing Then
                jrs1.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped, after every summary row has
        ' produced one record.
        DJOY07013F07 = True
    End Function
End Class
