' Two check routines read the current year's rows for one prefecture from JISY08F121 and its
' continuation table JISY08F121Z. For each row they append one result column to the shared HJERRW
' array and advance the shared OUTCNT counter. The query and the row header use the global values
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Each column holds a header in slots 0 to 5. Checked item
' n then uses four slots: error code at 6+n, reported value at 86+n, comparison value at 166+n and
' mark at 246+n.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ' J07011F
    Function J07011FCHK(ByVal g選択 As Integer) As Boolean
        ' 選択：0=保険者、1=審査支払機関
        Dim rs As OdbcDataReader = Nothing
        Dim sqlstr As String = ""

        sqlstr = "SELECT "
        sqlstr += " tb1.NENDO As tb1_NENDO"
        sqlstr += ", tb1.CHKKEY As tb1_CHKKEY"
        sqlstr += ", tb1.TCD As tb1_TCD"
        sqlstr += ", tb1.HCD As tb1_HCD"
        sqlstr += ", tb1.J0010 As tb1_J0010"
        sqlstr += ", tb1.J0011 As tb1_J0011"
        sqlstr += ", tb1.DIV As tb1_DIV"
        sqlstr += ", tb1.J0016 As tb1_J0016"
        sqlstr += ", tb1.J0017 As tb1_J0017"
        sqlstr += ", tb1.J0019 As tb1_J0019"
        sqlstr += ", tb1.入力フラグ As tb1_入力フラグ"
        sqlstr += " FROM JISY08F121 As tb1 "
        ' g選択 is spliced in as a literal. With 0, only the given insurer's rows pass. With 1,
        ' every insurer in the prefecture passes if its 保険者マスタ SEL is 1. In both cases HCD must
        ' lie between 1 and 887.
        sqlstr += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "

        J07011FCHK = False
        Try

            rs = dbj.ExecuteSql2(sqlstr)

            If rs.HasRows = True Then
                Do While rs.Read() = True
                    ' 決算情報F
                    Dim HNENDO As Date = rs!tb1_NENDO
                    ' H0010 and H0011 cannot both be 1, because their J0010 tests exclude each
                    ' other. H0010 marks a blank J0010 with nonzero J0011, and H0011 marks a
                    ' filled J0010 with zero J0011.
                    Dim H0010 As Decimal = If(rs!tb1_J0010 = "" And rs!tb1_J0011 <> 0, 1, 0)
                    Dim H0011 As Decimal = If(rs!tb1_J0010 <> "" And rs!tb1_J0011 = 0, 1, 0)
                    Dim H入力フラグ As Decimal = If(rs!tb1_入力フラグ = 1, 1, 0)
                    ' WK1 truncates the product toward zero. For example, J0016 12.5 and J0017 3
                    ' give 37.5, so WK1 is 37. Item 3 compares J0019 against it.
                    Dim WK1 As Decimal = Fix(Val(rs!tb1_J0016 * rs!tb1_J0017))

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. So each row is a column
                    ' indexed by OUTCNT, and the 401 item slots stay fixed.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = rs!tb1_NENDO                              '年度
                    ' Characters 16 and 17 of CHKKEY are read as a number and passed with the
                    ' year, formatted yyyyMMdd, to HIdukeWA.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(rs!tb1_CHKKEY.SubString(15, 2)), "D")    '日付
                    HJERRW(2, OUTCNT) = rs!tb1_TCD                                '都道府県番号
                    HJERRW(3, OUTCNT) = rs!tb1_HCD                                '保険者番号
                    HJERRW(4, OUTCNT) = 51                                        'CMP
                    HJERRW(5, OUTCNT) = "様式第７－１（その１）附表"              '様式名
                    ' No code is written when the input flag is set or when J0010 is blank and
                    ' J0011 is zero. Any other case gets EJ71F01.
                    HJERRW(6, OUTCNT) = If(H入力フラグ = 1 Or (rs!tb1_J0010 = "" And rs!tb1_J0011 = 0), "", "EJ71F01")                                       '支障なく保険者証の交付を受けられなかった被保険者(人数)
                    HJERRW(86, OUTCNT) = rs!tb1_J0010                             '支障なく保険者証の交付を受けられなかった被保険者(人数)
                    HJERRW(166, OUTCNT) = Val(rs!tb1_J0011).ToString("#,0")       '当該者（２） 基準額（納期が到来した後である場合においては、当該者（１）を含む。）（人）
                    ' ○ appears when neither mismatch flag is set. For example, J0010 blank with
                    ' J0011 of 3 gives ×, and J0010 filled with J0011 of 0 gives △.
                    HJERRW(246, OUTCNT) = If(H0010 + H0011 = 0, "○", If(H0010 = 1, "×", If(H0011 = 1, "△", "")))

                    HJERRW(7, OUTCNT) = If(H入力フラグ = 1, "EJ71F98", "")     '支障なく保険者証の交付を受けられなかった被保険者(人数)
                    HJERRW(87, OUTCNT) = Val(rs!tb1_J0011).ToString("#,0")        '当該者（２） 当該者のうち特別にその保険料（税）額の軽減又は徴収猶予がなされた被保険者又は一部負担金の減免、徴収猶予がなされた被保険者に係るもの
                    HJERRW(167, OUTCNT) = "0"
                    ' The comparison value is fixed at 0, so only a zero J0011 earns ○.
                    HJERRW(247, OUTCNT) = If(rs!tb1_J0011 = 0, "○", "△")
                    ' EJ71F99 needs both the input flag and a DIV of 30 or less.
                    HJERRW(8, OUTCNT) = If(H入力フラグ = 1 And rs!tb1_DIV <= 30, "EJ71F99", "")     '支障なく保険者証の交付を受けられなかった被保険者(人数)
                    HJERRW(88, OUTCNT) = Val(rs!tb1_J0019).ToString("#,0")        '当該者（２） 当該者のうち特別にその保険料（税）額の軽減又は徴収猶予がなされた被保険者又は一部負担金の減免、徴収猶予がなされた被保険者に係るもの
                    HJERRW(168, OUTCNT) = WK1.ToString("#,0")
                    HJERRW(248, OUTCNT) = If(rs!tb1_J0019 = WK1, "○", "△")

                Loop
            End If
            ' The reader is disposed and cleared here on success, so the Finally block only
            ' disposes it after an exception.
            rs.Dispose()
            rs = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original error is kept as the
            ' inner exception.
            Throw New Exception("J07011FCHK " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        ' Results travel through HJERRW and OUTCNT. The function returns True whenever no
        ' exception is raised.
        Return True

    End Function
    ' J07011FZ
    Function J07011FZCHK(ByVal g選択 As Integer) As Boolean
        ' 選択：0=保険者、1=審査支払機関
        Dim rs As OdbcDataReader = Nothing
        Dim sqlstr As String = ""

        sqlstr = "SELECT "
        sqlstr += " tb1.NENDO As tb1_NENDO"
        sqlstr += ", tb1.CHKKEY As tb1_CHKKEY"
        sqlstr += ", tb1.TCD As tb1_TCD"
        sqlstr += ", tb1.HCD As tb1_HCD"
        sqlstr += ", tb1.J0010 As tb1_J0010"
        sqlstr += ", tb1.J0011 As tb1_J0011"
        sqlstr += ", tb1.DIV As tb1_DIV"
        sqlstr += " FROM JISY08F121Z As tb1 "
        ' This is the same year, prefecture and selection filter as J07011FCHK, applied to the
        ' continuation table.
        sqlstr += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "

        J07011FZCHK = False
        Try

            rs = dbj.ExecuteSql2(sqlstr)

            If rs.HasRows = True Then
                Do While rs.Read() = True
                    ' 決算情報F
                    Dim HNENDO As Date = rs!tb1_NENDO
                    Dim H0010 As Decimal = If(rs!tb1_J0010 = "" And rs!tb1_J0011 <> 0, 1, 0)
                    Dim H0011 As Decimal = If(rs!tb1_J0010 <> "" And rs!tb1_J0011 = 0, 1, 0)

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = rs!tb1_NENDO                              '年度
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(rs!tb1_CHKKEY.SubString(15, 2)), "D")    '日付
                    HJERRW(2, OUTCNT) = rs!tb1_TCD                                '都道府県番号
                    HJERRW(3, OUTCNT) = rs!tb1_HCD                                '保険者番号
                    ' CMP 52 separates continuation-sheet rows from the 51 rows of the main form.
                    HJERRW(4, OUTCNT) = 52                                        'CMP
                    HJERRW(5, OUTCNT) = "様式第７－１（その１）附表続紙"              '様式名
                    ' This table has no input flag, so only item 1 is checked. Any row other than
                    ' blank J0010 with zero J0011 gets EJ71F01.
                    HJERRW(6, OUTCNT) = If(rs!tb1_J0010 = "" And rs!tb1_J0011 = 0, "", "EJ71F01")                                       '支障なく保険者証の交付を受けられなかった被保険者(人数)
                    HJERRW(86, OUTCNT) = rs!tb1_J0010                             '支障なく保険者証の交付を受けられなかった被保険者(人数)
                    HJERRW(166, OUTCNT) = Val(rs!tb1_J0011).ToString("#,0")       '当該者（２） 基準額（納期が到来した後である場合においては、当該者（１）を含む。）（人）
                    HJERRW(246, OUTCNT) = If(H0010 + H0011 = 0, "○", If(H0010 = 1, "×", If(H0011 = 1, "△", "")))

                Loop
            End If
            rs.Dispose()
            rs = Nothing

        Catch ex As Exception
            ' As in J07011FCHK, the message is prefixed with this method's name, and the original
            ' error is kept as the inner exception.
            Throw New Exception("J07011FZCHK " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        Return True

    End Function

End Class
