' Checks one month's F table (1) figures in GETUF05 for one prefecture against reference figures
' and appends one result row per matched record to the shared grid GETUERRW. The references are
' read from GETUF04 for the same month and from GETUE0 for two and three months earlier. The
' selection comes from the globals gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. OUTCNT is the shared
' row counter and is raised by one before each row is written. The outcome of each check is
' recorded as a ○ or △ mark in the grid, not in the return value.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck
    ''' <summary>
    ''' With g選択 0, only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked; with 1, every insurer whose 保険者マスタ SEL is
    ''' 1 is checked; any other value matches no rows. After all rows are processed it returns True.
    ''' </summary>
    Public Function CHKGF15(ByVal g選択 As Integer) As Boolean


        Dim pdata As OdbcDataReader = Nothing

        Dim SQLstr As String = ""

        '-------------------------------------------------------------------------------
        '　Ｆ表（１）チェック
        '-------------------------------------------------------------------------------
        'EGF1063:Ｆ表（１）．請求人数　([Ａ]格付及び（再）審査請求件数)
        '                 （４）ひとり親世帯等（境界層）　（６）生活扶助のみ
        'EGF1065:Ｆ表（１）．実日数　
        'EGF1071:Ｆ表（１）．請求点数　(再掲)
        'EGF1073:Ｆ表（１）．請求金額　(再掲)
        'EGF1084:Ｆ表（１）．４月進達人数
        'EGF1088:Ｆ表（１）．５月進達人数
        'EGF1093:Ｆ表（１）．６月進達人数
        'EGF1098:Ｆ表（１）．７月進達人数
        'EGF1103:Ｆ表（１）．８月進達人数
        'EGF1108:Ｆ表（１）．９月進達人数
        'EGF1113:Ｆ表（１）．１０月進達人数
        'EGF1118:Ｆ表（１）．１１月進達人数
        'EGF1123:Ｆ表（１）．１２月進達人数
        'EGF1128:Ｆ表（１）．１月進達人数
        'EGF1133:Ｆ表（１）．２月進達人数
        'EGF1138:Ｆ表（１）．３月進達人数
        'G0F561:Ｆ表（１）．(４月)新規進達（４）                         GETUF05.G0F561　★
        'G0F566:Ｆ表（１）．(３月)確定報済　進達件数　（１）ア         GETUF04.G0F566　☆
        'G0F564:Ｆ表（１）．４月(３月)進達件数　（２８）ア             GETUF05.G0F564　★
        'G0F560:Ｆ表（１）．(３月)確定報進達件数　(２)ア               GETUF05.G0F560　★
        'G0F567:Ｆ表（１）．(２月)確定報済　進達件数　（１）ア         GETUF04.G0F567　☆
        'G0F563:Ｆ表（１）．(３月)新規申請進達　延実件数               GETUF05.G0F563　★
        'G0F568:Ｆ表（１）．(２月)新規申請進達　延実件数               GETUF04.G0F568　☆
        'G0F571:Ｆ表（１）．４月進達件数　(３４)                        GETUF05.G0F571　★
        SQLstr = "SELECT "
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ", tb1.TUKI As tb1_TUKI"
        SQLstr = SQLstr & ", tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ", tb1.HCD As tb1_HCD"
        SQLstr = SQLstr & ", tb1.G0F560 As tb1_G0F560"
        SQLstr = SQLstr & ", tb1.G0F561 As tb1_G0F561"
        SQLstr = SQLstr & ", tb1.G0F563 As tb1_G0F563"
        SQLstr = SQLstr & ", tb1.G0F564 As tb1_G0F564"
        SQLstr = SQLstr & ", tb1.G0F571 As tb1_G0F571"
        SQLstr = SQLstr & ", tb2.G0F566 As tb2_G0F566"
        SQLstr = SQLstr & ", tb2.G0F567 As tb2_G0F567"
        SQLstr = SQLstr & ", tb2.G0F568 As tb2_G0F568"
        SQLstr = SQLstr & ", tb2.G0F569 As tb2_G0F569"
        SQLstr = SQLstr & ", tb3.G0B247 As tb3_G0B247"
        SQLstr = SQLstr & ", tb4.G0B247 As tb4_G0B247"
        SQLstr = SQLstr & ", tb5.G0E178 As tb5_G0E178"
        SQLstr = SQLstr & ", tb6.G0E178 As tb6_G0E178"
        ' The LEFT JOINs keep every GETUF05 row even when a joined table has no matching row; the
        ' joined columns then come back null.
        SQLstr = SQLstr & " FROM GETUF05 As tb1 "
        SQLstr = SQLstr & " LEFT JOIN GETUF04 As tb2"
        SQLstr = SQLstr & " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SQLstr = SQLstr & " LEFT JOIN GETUB02 As tb3"
        SQLstr = SQLstr & " ON(tb1.NENDO=tb3.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.TUKI=(tb1.TUKI + interval '-2 month'))"
        SQLstr = SQLstr & " LEFT JOIN GETUB02 As tb4"
        SQLstr = SQLstr & " ON(tb1.NENDO=tb4.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.TUKI=(tb1.TUKI + interval '-3 month'))"
        ' GETUE0 is joined twice, at TUKI minus two and minus three months. Both joins also
        ' require the same NENDO, so an earlier month stored under a different NENDO finds no
        ' match, and its value later counts as zero.
        SQLstr = SQLstr & " LEFT JOIN GETUE0 As tb5"
        SQLstr = SQLstr & " ON(tb1.NENDO=tb5.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.TUKI=(tb1.TUKI + interval '-2 month'))"
        SQLstr = SQLstr & " LEFT JOIN GETUE0 As tb6"
        SQLstr = SQLstr & " ON(tb1.NENDO=tb6.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.TUKI=(tb1.TUKI + interval '-3 month'))"
        ' Values are concatenated into the text, and g選択 becomes a literal that switches between
        ' the two OR branches. The SEL lookup is a scalar subquery, so more than one 保険者マスタ row
        ' for the same TCD and HCD would make the query fail.
        SQLstr = SQLstr & " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "
        ' The Catch block rethrows, so a caller only ever receives True or an exception.
        CHKGF15 = False
        Try
            pdata = dbj.ExecuteSql2(SQLstr)
            '対象データがあれば開始
            If pdata.HasRows() Then
                Do While pdata.Read
                    Dim ネンゲツ As Date = pdata("tb1_NENDO")

                    ' Every slot starts as "0", so a null joined column gives zero after Val.
                    Dim a_chk(8) As String
                    For cnt_for = 0 To 8
                        a_chk(cnt_for) = "0"
                    Next

                    If pdata.HasRows() Then

                        If Not IsDBNull(pdata("tb2_G0F566")) Then
                            a_chk(0) = pdata("tb2_G0F566")
                        End If

                        If Not IsDBNull(pdata("tb2_G0F567")) Then
                            a_chk(1) = pdata("tb2_G0F567")
                        End If

                        If Not IsDBNull(pdata("tb2_G0F568")) Then
                            a_chk(2) = pdata("tb2_G0F568")
                        End If

                        If Not IsDBNull(pdata("tb2_G0F569")) Then
                            a_chk(3) = pdata("tb2_G0F569")
                        End If


                        If Not IsDBNull(pdata("tb3_G0B247")) Then
                            a_chk(4) = pdata("tb3_G0B247")
                        End If

                        If Not IsDBNull(pdata("tb4_G0B247")) Then
                            a_chk(5) = pdata("tb4_G0B247")
                        End If


                        If Not IsDBNull(pdata("tb5_G0E178")) Then
                            a_chk(6) = pdata("tb5_G0E178")
                        End If

                        If Not IsDBNull(pdata("tb6_G0E178")) Then
                            a_chk(7) = pdata("tb6_G0E178")
                        End If

                    End If

                    Dim chk_g_F1063 As Decimal
                    Dim chk_g_F1065 As Decimal
                    Dim chk_g_F1071 As Decimal
                    Dim chk_g_F1073 As Decimal
                    Dim chk_g_F1077 As Decimal
                    Dim chk_g_F1073B As Decimal

                    Dim chk_g_F1081 As Decimal
                    Dim chk_g_F1081B As Decimal

                    Dim chk_g_F1084 As Decimal

                    Dim duidata As Decimal

                    ' The month is formatted as a two-digit string and stored as a Decimal, so
                    ' "07" becomes 7. The later tests against "06" and similar strings convert the
                    ' string to a number, so they still match.
                    duidata = Date.Parse(pdata("tb1_TUKI")).ToString("MM")

                    ' Val reads the leading numeric part of the string and gives 0 when there is
                    ' none.
                    chk_g_F1063 = Val(a_chk(0))
                    chk_g_F1065 = Val(a_chk(1))
                    chk_g_F1071 = Val(a_chk(2))
                    chk_g_F1073 = Val(a_chk(3))
                    chk_g_F1077 = Val(a_chk(4))
                    chk_g_F1073B = Val(a_chk(5))

                    chk_g_F1081 = Val(a_chk(6))
                    chk_g_F1081B = Val(a_chk(7))

                    ' For June, the value from two months earlier is used on its own. For other
                    ' months, the value from three months earlier is subtracted. For example, with
                    ' TUKI in August, tb5 = 120 and tb6 = 100, the reference is 20.
                    If duidata = "06" Then
                        chk_g_F1084 = chk_g_F1081
                    Else
                        chk_g_F1084 = chk_g_F1081 - chk_g_F1081B
                    End If


                    OUTCNT += 1
                    ' ReDim Preserve can resize only the last dimension, so every resize of
                    ' GETUERRW must keep the first bound at 400. Each record adds one column at
                    ' index OUTCNT.
                    ReDim Preserve GETUERRW(400, OUTCNT)


                    GETUERRW(0, OUTCNT) = Date.Parse(pdata("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If (Not IsDBNull(pdata("tb1_TUKI"))) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(pdata("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = pdata("tb1_TCD")
                    GETUERRW(3, OUTCNT) = pdata("tb1_HCD")
                    ' Each check k uses a fixed column layout: its code at 6+k, the reported value
                    ' at 90+k, the reference at 174+k and the mark at 258+k, a stride of 84. This
                    ' method fills k from 0 to 4.
                    GETUERRW(4, OUTCNT) = 61
                    GETUERRW(5, OUTCNT) = "事業月報Ｆ表（１）"
                    GETUERRW(6, OUTCNT) = "EGF1063"
                    GETUERRW(90, OUTCNT) = Val(pdata("tb1_G0F560")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = chk_g_F1063.ToString("#,0")
                    ' The mark is ○ when the reported value is at least the reference and △
                    ' otherwise.
                    GETUERRW(258, OUTCNT) = If(pdata("tb1_G0F560") >= chk_g_F1063, "○", "△")
                    GETUERRW(7, OUTCNT) = "EGF1065"
                    GETUERRW(91, OUTCNT) = Val(pdata("tb1_G0F561")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = chk_g_F1065.ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(pdata("tb1_G0F561") >= chk_g_F1065, "○", "△")
                    GETUERRW(8, OUTCNT) = "EGF1071"
                    GETUERRW(92, OUTCNT) = Val(pdata("tb1_G0F563")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = chk_g_F1071.ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(pdata("tb1_G0F563") >= chk_g_F1071, "○", "△")
                    GETUERRW(9, OUTCNT) = "EGF1073"
                    GETUERRW(93, OUTCNT) = Val(pdata("tb1_G0F564")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = chk_g_F1073.ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(pdata("tb1_G0F564") >= chk_g_F1073, "○", "△")

                    ' The month is mapped to a code: June gives EGF1084, July gives EGF1088, and
                    ' so on through May, which gives EGF1138. In the header list, each code names
                    ' the month two before TUKI, matching tb5's two-month offset.
                    GETUERRW(10, OUTCNT) = If(duidata = "06", "EGF1084",
                                        If(duidata = "07", "EGF1088",
                                        If(duidata = "08", "EGF1093",
                                        If(duidata = "09", "EGF1098",
                                        If(duidata = "10", "EGF1103",
                                        If(duidata = "11", "EGF1108",
                                        If(duidata = "12", "EGF1113",
                                        If(duidata = "01", "EGF1118",
                                        If(duidata = "02", "EGF1123",
                                        If(duidata = "03", "EGF1128",
                                        If(duidata = "04", "EGF1133",
                                        If(duidata = "05", "EGF1138",
                                        ""))))))))))))
                    GETUERRW(94, OUTCNT) = Val(pdata("tb1_G0F571")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(chk_g_F1084).ToString("#,0")
                    ' This check uses equality rather than >=, so any difference in either
                    ' direction gives △.
                    GETUERRW(262, OUTCNT) = If(pdata("tb1_G0F571") = chk_g_F1084, "○", "△")


                Loop
            End If
            ' The reader is set to Nothing here so the Finally block does not dispose it a second
            ' time. Exit Try passes control to Finally.
            pdata.Dispose()
            pdata = Nothing
            Exit Try
        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("CHKGF15 " & ex.Message, ex)
        Finally
            If pdata IsNot Nothing Then
                pdata.Dispose()
            End If
        End Try
        CHKGF15 = True

    End Function

End Class
