' Checks figures stored in JISY11 against values recomputed from the related JISY10, JISY10A,
' JISY10B and JISY07001C rows, for the year and codes held in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. J10CHK builds one SQL query and reads it through dbj.ExecuteSql2. For every result
' row it appends one column to HJERRW holding, for eleven checks, the stored value, the recomputed
' value and a ○ or × mark. OUTCNT and HJERRW live outside the method, so each call adds to what
' earlier calls left there.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' g選択 picks the row filter: 0 checks only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 checks every HCD whose
    ''' 保険者マスタ row has SEL=1, and any other value matches no rows. Returns True once all rows are
    ''' processed; a failure is rethrown instead of returning the False set first.
    ''' </summary>
    Public Function J10CHK(ByVal g選択 As Integer) As Boolean
        Dim odr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Each column gets a tbN_ prefixed alias because tb2 to tb7 all carry a J0533 column, and
        ' the reader below looks values up by these aliases.
        strSQL = "SELECT "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TUKI As tb1_TUKI"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0041 As tb1_J0041"
        strSQL += ", tb1.J0051 As tb1_J0051"
        strSQL += ", tb1.J0191 As tb1_J0191"
        strSQL += ", tb1.J0161 As tb1_J0161"
        strSQL += ", tb1.J0091 As tb1_J0091"
        strSQL += ", tb1.J0141 As tb1_J0141"
        strSQL += ", tb1.J0101 As tb1_J0101"
        strSQL += ", tb1.J0121 As tb1_J0121"
        strSQL += ", tb1.J0151 As tb1_J0151"
        strSQL += ", tb1.J0201 As tb1_J0201"
        strSQL += ", tb1.J0301 As tb1_J0301"
        strSQL += ", tb2.J0533 As tb2_J0533"
        strSQL += ", tb2.J0082 As tb2_J0082"
        strSQL += ", tb2.J0071 As tb2_J0071"
        strSQL += ", tb2.J0561 As tb2_J0561"
        strSQL += ", tb3.J0533 As tb3_J0533"
        strSQL += ", tb3.J0071 As tb3_J0071"
        strSQL += ", tb3.J0561 As tb3_J0561"
        strSQL += ", tb4.J0533 As tb4_J0533"
        strSQL += ", tb5.J0533 As tb5_J0533"
        strSQL += ", tb6.J0533 As tb6_J0533"
        strSQL += ", tb7.J0533 As tb7_J0533"
        ' The subtraction is done in SQL; if either column is NULL, including when no tb8 row
        ' matches, the result is NULL and the check below counts it as 0.
        strSQL += ", tb8.J5313-tb8.J5303 As tb8_J5313W"
        strSQL += ", tb8.J5252 As tb8_J5252"
        strSQL += ", tb8.J5241 As tb8_J5241"
        strSQL += ", tb8.J5211 As tb8_J5211"
        strSQL += ", tb8.J5225 As tb8_J5225"
        strSQL += ", tb8.J5212 As tb8_J5212"
        strSQL += " FROM JISY11 As tb1 "
        ' LEFT JOINs keep every tb1 row even when a related row is missing, leaving its columns
        ' NULL. JISY10 is joined four times, once for each DIV value 00 to 03, so each alias reads
        ' a different DIV row for the same NENDO, TCD and HCD.
        strSQL += " LEFT JOIN JISY10 As tb2"
        strSQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=00)"
        strSQL += " LEFT JOIN JISY10 As tb3"
        strSQL += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"
        strSQL += " LEFT JOIN JISY10 As tb4"
        strSQL += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.DIV=02)"
        strSQL += " LEFT JOIN JISY10 As tb5"
        strSQL += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=03)"
        strSQL += " LEFT JOIN JISY10A As tb6"
        strSQL += " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        strSQL += " LEFT JOIN JISY10B As tb7"
        strSQL += " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"
        strSQL += " LEFT JOIN JISY07001C As tb8"
        strSQL += " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD)"

        '更新する団体の条件を追加
        strSQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' " & _
        "AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
        "AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR " & _
        "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) " & _
        "AND tb1.HCD between 001 AND 299 "

        ' In the WHERE clause just built, AND binds tighter than OR, so it reads (HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択 = 0) or (SEL = 1 and g選択 = 1). g選択 is pasted in as a literal, so
        ' the database drops the branch that does not apply. A missing 保険者マスタ row gives a NULL
        ' SEL, which fails the =1 test. Rows are also limited to HCD 1 to 299.
        J10CHK = False

        Try
            odr = dbj.ExecuteSql2(strSQL)
            If odr.HasRows = True Then
                ' Reads until Read returns False; when the query returns nothing, the loop is
                ' skipped and HJERRW and OUTCNT stay unchanged.
                Do Until odr.Read <> True
                    Dim tb1_NENDO As Date = odr("tb1_NENDO")
                    ' Every slot starts as "0" so that a NULL column from a missing joined row
                    ' counts as zero in the sums below.
                    Dim wkdata(17) As String
                    For ix = 0 To 17
                        wkdata(ix) = "0"
                    Next
                    If odr.HasRows = True Then
                        If IsDBNull(odr("tb2_J0533")) = False Then
                            wkdata(0) = odr("tb2_J0533")
                        End If
                        If IsDBNull(odr("tb2_J0082")) = False Then
                            wkdata(1) = odr("tb2_J0082")
                        End If
                        If IsDBNull(odr("tb2_J0071")) = False Then
                            wkdata(2) = odr("tb2_J0071")
                        End If
                        If IsDBNull(odr("tb2_J0561")) = False Then
                            wkdata(3) = odr("tb2_J0561")
                        End If
                        If IsDBNull(odr("tb3_J0533")) = False Then
                            wkdata(4) = odr("tb3_J0533")
                        End If
                        If IsDBNull(odr("tb3_J0071")) = False Then
                            wkdata(5) = odr("tb3_J0071")
                        End If
                        If IsDBNull(odr("tb3_J0561")) = False Then
                            wkdata(6) = odr("tb3_J0561")
                        End If
                        If IsDBNull(odr("tb4_J0533")) = False Then
                            wkdata(7) = odr("tb4_J0533")
                        End If
                        If IsDBNull(odr("tb5_J0533")) = False Then
                            wkdata(8) = odr("tb5_J0533")
                        End If
                        If IsDBNull(odr("tb6_J0533")) = False Then
                            wkdata(9) = odr("tb6_J0533")
                        End If
                        If IsDBNull(odr("tb7_J0533")) = False Then
                            wkdata(10) = odr("tb7_J0533")
                        End If
                        If IsDBNull(odr("tb8_J5313W")) = False Then
                            wkdata(11) = odr("tb8_J5313W")
                        End If
                        If IsDBNull(odr("tb8_J5252")) = False Then
                            wkdata(12) = odr("tb8_J5252")
                        End If
                        If IsDBNull(odr("tb8_J5241")) = False Then
                            wkdata(13) = odr("tb8_J5241")
                        End If
                        If IsDBNull(odr("tb8_J5211")) = False Then
                            wkdata(14) = odr("tb8_J5211")
                        End If
                        If IsDBNull(odr("tb8_J5225")) = False Then
                            wkdata(15) = odr("tb8_J5225")
                        End If
                        If IsDBNull(odr("tb8_J5212")) = False Then
                            wkdata(16) = odr("tb8_J5212")
                        End If
                    End If
                    Dim 年度 As String = odr("tb1_NENDO")
                    Dim 都道府県 As Decimal = odr("tb1_TCD")
                    Dim 保険者 As Decimal = odr("tb1_HCD")
                    ' Several inputs share a slot: u17 and t15 both read slot 9 (tb6.J0533), x17
                    ' and u15 slot 10, p18 and r15 slot 7, and q18 and s15 slot 8. Val turns the
                    ' slot text back into a number, giving 0 for the default "0".
                    Dim p15 As Decimal = Val(wkdata(0))
                    Dim q15 As Decimal = Val(wkdata(4))
                    Dim r15 As Decimal = Val(wkdata(7))
                    Dim s15 As Decimal = Val(wkdata(8))
                    Dim t15 As Decimal = Val(wkdata(9))
                    Dim u15 As Decimal = Val(wkdata(10))
                    Dim p16 As Decimal = Val(wkdata(1))
                    Dim q16 As Decimal = Val(wkdata(11))
                    Dim p17 As Decimal = Val(wkdata(2))
                    Dim q17 As Decimal = Val(wkdata(5))
                    Dim r17 As Decimal = Val(wkdata(12))
                    Dim s17 As Decimal = Val(wkdata(13))
                    Dim t17 As Decimal = Val(wkdata(14))
                    Dim u17 As Decimal = Val(wkdata(9))
                    Dim v17 As Decimal = Val(wkdata(15))
                    Dim w17 As Decimal = Val(wkdata(16))
                    Dim x17 As Decimal = Val(wkdata(10))
                    Dim p18 As Decimal = Val(wkdata(7))
                    Dim q18 As Decimal = Val(wkdata(8))
                    Dim r18 As Decimal = Val(wkdata(3))
                    Dim s18 As Decimal = Val(wkdata(6))
                    ' ReDim Preserve can only grow the last dimension, so each result row is
                    ' stored as column OUTCNT of HJERRW with 401 entries. OUTCNT is raised first,
                    ' so the new row goes to the next column and earlier columns keep their
                    ' contents.
                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)              'エラー番号と項目(診断なし）
                    'エラーリストの設定
                    HJERRW(0, OUTCNT) = odr("tb1_NENDO")                 '年度
                    If Not IsDBNull(odr("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = odr("tb1_TUKI")             '月
                    Else
                        ' A NULL TUKI becomes an empty string, while the other identifying columns
                        ' are copied unchanged.
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = odr("tb1_TCD")               '都道府県
                    HJERRW(3, OUTCNT) = odr("tb1_HCD")               '保険者
                    HJERRW(4, OUTCNT) = 801                         '様式番号
                    HJERRW(5, OUTCNT) = "様式第１０"                 '様式名
                    ' Each check uses four entries spaced 80 apart: the error code at 6+k, the
                    ' stored JISY11 value at 86+k, the recomputed value at 166+k and ○ (equal) or
                    ' × (different) at 246+k, for k from 0 to 10.
                    HJERRW(6, OUTCNT) = "EJ10001"                   'エラーコード
                    HJERRW(86, OUTCNT) = Val(odr("tb1_J0041") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    ' Worked example: p15=100, q15=20, r15=5, s15=5, t15=0, u15=10, p16=30 and
                    ' q16=5 give 100+20-5-5-0-10-30+5 = 75. A stored J0041 of 75 yields ○, and any
                    ' other value yields ×. With comma grouping, "#,0" shows 1234 as "1,234".
                    HJERRW(166, OUTCNT) = Val(p15 + q15 - r15 - s15 - t15 - u15 - p16 + q16).ToString("#,0")
                    HJERRW(246, OUTCNT) = If(odr("tb1_J0041") + 0 = p15 + q15 - r15 - s15 - t15 - u15 - p16 + q16, "○", "×") ' 診断(○×を返す）
                    HJERRW(7, OUTCNT) = "EJ10002"                   'エラーコード
                    HJERRW(87, OUTCNT) = Val(odr("tb1_J0051") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    ' EJ10002 compares J0051 with the J0071 values of the DIV 00 and DIV 01 rows
                    ' added together.
                    HJERRW(167, OUTCNT) = Val(p17 + q17).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(odr("tb1_J0051") + 0 = p17 + q17, "○", "×") ' 診断(○×を返す）
                    HJERRW(8, OUTCNT) = "EJ10012"                   'エラーコード
                    HJERRW(88, OUTCNT) = Val(odr("tb1_J0191") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    HJERRW(168, OUTCNT) = Val(r17).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(odr("tb1_J0191") + 0 = r17, "○", "×") ' 診断(○×を返す）
                    HJERRW(9, OUTCNT) = "EJ10010"                   'エラーコード
                    HJERRW(89, OUTCNT) = Val(odr("tb1_J0161") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    HJERRW(169, OUTCNT) = Val(s17).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(odr("tb1_J0161") + 0 = s17, "○", "×") ' 診断(○×を返す）
                    HJERRW(10, OUTCNT) = "EJ10005"                   'エラーコード
                    HJERRW(90, OUTCNT) = Val(odr("tb1_J0091") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    HJERRW(170, OUTCNT) = Val(t17).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(odr("tb1_J0091") + 0 = t17, "○", "×") ' 診断(○×を返す）
                    HJERRW(11, OUTCNT) = "EJ10006"                   'エラーコード
                    HJERRW(91, OUTCNT) = Val(odr("tb1_J0141") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    HJERRW(171, OUTCNT) = Val(u17).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(odr("tb1_J0141") + 0 = u17, "○", "×") ' 診断(○×を返す）
                    HJERRW(12, OUTCNT) = "EJ10007"                   'エラーコード
                    HJERRW(92, OUTCNT) = Val(odr("tb1_J0101") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    HJERRW(172, OUTCNT) = Val(v17).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(odr("tb1_J0101") + 0 = v17, "○", "×") ' 診断(○×を返す）
                    HJERRW(13, OUTCNT) = "EJ10008"                   'エラーコード
                    HJERRW(93, OUTCNT) = Val(odr("tb1_J0121") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    HJERRW(173, OUTCNT) = Val(w17).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(odr("tb1_J0121") + 0 = w17, "○", "×") ' 診断(○×を返す）
                    HJERRW(14, OUTCNT) = "EJ10009"                   'エラーコード
                    HJERRW(94, OUTCNT) = Val(odr("tb1_J0151") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    HJERRW(174, OUTCNT) = Val(x17).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(odr("tb1_J0151") + 0 = x17, "○", "×") ' 診断(○×を返す）
                    HJERRW(15, OUTCNT) = "EJ10013"                   'エラーコード
                    HJERRW(95, OUTCNT) = Val(odr("tb1_J0201") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    ' EJ10013 adds the DIV 02 and DIV 03 J0533 values. EJ10014 adds the J0561
                    ' values of DIV 00 and DIV 01.
                    HJERRW(175, OUTCNT) = Val(p18 + q18).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(odr("tb1_J0201") + 0 = p18 + q18, "○", "×") ' 診断(○×を返す）
                    HJERRW(16, OUTCNT) = "EJ10014"                   'エラーコード
                    HJERRW(96, OUTCNT) = Val(odr("tb1_J0301") + 0).ToString("#,0") ' 項目（○欄の番号を設定）
                    HJERRW(176, OUTCNT) = Val(r18 + s18).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(odr("tb1_J0301") + 0 = r18 + s18, "○", "×") ' 診断(○×を返す）
                Loop
            End If
            ' Setting odr to Nothing after disposing keeps the Finally block from disposing it
            ' again. Finally still releases the reader when an exception leaves the Try early.
            odr.Dispose()
            odr = Nothing

        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as InnerException, so
            ' callers can tell which check failed.
            Throw New Exception("J10CHK " & ex.Message, ex)
        Finally
            If odr Is Nothing = False Then
                odr.Dispose()
                odr = Nothing
            End If
        End Try
        ' Reached only when no exception occurred, including when the query matched no rows.
        J10CHK = True

        Exit Function
    End Function

End Class
