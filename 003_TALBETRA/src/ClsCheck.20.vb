' Cross-checks total columns on yearly report rows and appends one result column per row to the
' shared array HJERRW, advancing the shared counter OUTCNT. Each function builds a SELECT on
' JISY07012 for the shared year and TCD, for HCD 300 to 887 and one DIV value. Depending on g選択,
' it takes either the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every HCD whose 保険者マスタ SEL is 1. For each row
' it stores identifying fields, a form number and name, and three checks, each an ID, a left
' value, a right value and a mark. Results pile up across calls, so the order of calls sets the
' order of the output columns.
Imports System.Data.OleDb
Imports System.Data.Odbc


Partial Public Class ClsCheck


    ''' <summary>
    ''' Checks DIV=00 rows of JISY07012 against two JISY061 rows for the same year, TCD and HCD.
    ''' Returns True when the query and loop finish; any failure is rethrown, so False never reaches
    ''' the caller.
    ''' </summary>
    Public Function J06011CHK(g選択 As Integer) As Boolean

        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        SQLSTR = "SELECT "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TUKI As tb1_TUKI"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"

        SQLSTR = SQLSTR & ", tb1.J5211 As tb1_J5211"
        SQLSTR = SQLSTR & ", tb1.J5191 As tb1_J5191"
        SQLSTR = SQLSTR & ", tb1.J1191 As tb1_J1191"
        SQLSTR = SQLSTR & ", tb1.J2191 As tb1_J2191"
        SQLSTR = SQLSTR & ", tb1.J3191 As tb1_J3191"
        SQLSTR = SQLSTR & ", tb1.J4191 As tb1_J4191"

        SQLSTR = SQLSTR & ", tb2.J0051 As tb2_J0051"
        SQLSTR = SQLSTR & ", tb2.J0061 As tb2_J0061"

        SQLSTR = SQLSTR & ", tb3.J0051 As tb3_J0051"
        SQLSTR = SQLSTR & ", tb3.J0061 As tb3_J0061"

        SQLSTR = SQLSTR & " FROM JISY07012 As tb1 "
        SQLSTR = SQLSTR & " LEFT JOIN JISY061 As tb2"
        ' The two LEFT JOINs keep the JISY07012 row even when the DIV=00 or DIV=01 JISY061 row is
        ' missing; its columns then come back as DBNull.
        SQLSTR = SQLSTR & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=00)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY061 As tb3"
        SQLSTR = SQLSTR & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"

        ' AND binds tighter than OR, so the filter reads (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ when g選択 is 0) OR
        ' (SEL = 1 in 保険者マスタ when g選択 is 1); any other g選択 matches no rows.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=00 "
        J06011CHK = False
        Try
            RS = dbj.ExecuteSql2(SQLSTR)


            If RS.HasRows Then
                While RS.Read
                    Dim DTnendo As DateTime = RS("tb1_NENDO")

                    ' Slots 0 and 1 hold the DIV=00 count and amount, and slots 2 and 3 the DIV=01
                    ' ones. Each defaults to "0", so a missing joined row counts as zero in the
                    ' differences.
                    Dim Kei(4) As String
                    Dim kojin_num, hoken_num, kojin_kin, hoken_kin As Decimal
                    For i = 0 To 4
                        Kei(i) = "0"
                    Next

                    If RS.HasRows Then
                        If Not IsDBNull(RS("tb2_J0051")) Then Kei(0) = RS("tb2_J0051")
                        If Not IsDBNull(RS("tb2_J0061")) Then Kei(1) = RS("tb2_J0061")

                        If Not IsDBNull(RS("tb3_J0051")) Then Kei(2) = RS("tb3_J0051")
                        If Not IsDBNull(RS("tb3_J0061")) Then Kei(3) = RS("tb3_J0061")
                    End If
                    ' The DIV=01 figures are subtracted from the DIV=00 figures below. For
                    ' example, tb2 J0051 = 120 and tb3 J0051 = 20 give an expected J5211 of 100.
                    kojin_num = Val(Kei(0))
                    hoken_num = Val(Kei(2))

                    kojin_kin = Val(Kei(1))
                    hoken_kin = Val(Kei(3))

                    ' OUTCNT is raised first, so this row lands one column past the previous
                    ' call's last entry. Only the last dimension of HJERRW can grow under ReDim
                    ' Preserve, which is why rows run along the second index and fields along the
                    ' first.
                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Layout per column: 0 year, 1 month ("" when NULL), 2 TCD, 3 HCD, 4 form
                    ' number, 5 form name.
                    HJERRW(0, OUTCNT) = RS("tb1_NENDO")
                    If Not IsDBNull(RS("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = RS("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = RS("tb1_TCD")
                    HJERRW(3, OUTCNT) = RS("tb1_HCD")

                    HJERRW(4, OUTCNT) = 709
                    HJERRW(5, OUTCNT) = "様式第６－１（その１）"
                    ' Each check i (0 to 2) uses ID slot 6+i, report value 86+i, expected value
                    ' 166+i and mark 246+i. The fixed offset of 80 ties the four slots together.
                    HJERRW(6, OUTCNT) = "EJ61101"
                    ' Values are shown with thousands separators, e.g. 1234567 becomes
                    ' "1,234,567". The mark compares the raw sums, not these strings.
                    HJERRW(86, OUTCNT) = Val(RS("tb1_J5211") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(kojin_num - hoken_num).ToString("#,0")
                    ' Mismatches in the first two checks, which use the JISY061 differences, are
                    ' marked "△". The third check marks a mismatch "×".
                    HJERRW(246, OUTCNT) = If((RS("tb1_J5211") + 0) = (kojin_num - hoken_num), "○", "△")

                    HJERRW(7, OUTCNT) = "EJ61102"
                    HJERRW(87, OUTCNT) = Val(RS("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(kojin_kin - hoken_kin).ToString("#,0")
                    HJERRW(247, OUTCNT) = If((RS("tb1_J5191") + 0) = (kojin_kin - hoken_kin), "○", "△")

                    HJERRW(8, OUTCNT) = "EJ61103"
                    HJERRW(88, OUTCNT) = Val(RS("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(RS("tb1_J1191") + RS("tb1_J2191") + RS("tb1_J3191") + RS("tb1_J4191") + 0).ToString("#,0")
                    ' The report total J5191 must equal J1191 + J2191 + J3191 + J4191 on the same
                    ' row.
                    HJERRW(248, OUTCNT) = If((RS("tb1_J5191") + 0) = (RS("tb1_J1191") + RS("tb1_J2191") + RS("tb1_J3191") + RS("tb1_J4191") + 0), "○", "×")

                End While
            End If


            ' Setting RS to Nothing after disposing keeps the Finally block from disposing it a
            ' second time on the normal path.
            RS.Dispose()
            RS = Nothing

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception stays as
            ' the inner exception.
            Throw New Exception("J06011CHK " & ex.Message, ex)


        Finally

            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try


        J06011CHK = True

    End Function

    ''' <summary>
    ''' Same flow as J06011CHK on DIV=05 rows, without joins. It checks that each of J5191, J5491
    ''' and J5791 equals the sum of its J2xx1 and J3xx1 counterparts, with form number 718.
    ''' </summary>
    Public Function J060121CHK(g選択 As Integer) As Boolean

        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        SQLSTR = "SELECT "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TUKI As tb1_TUKI"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"

        SQLSTR = SQLSTR & ", tb1.J5191 As tb1_J5191"
        SQLSTR = SQLSTR & ", tb1.J2191 As tb1_J2191"
        SQLSTR = SQLSTR & ", tb1.J3191 As tb1_J3191"


        SQLSTR = SQLSTR & ", tb1.J5491 As tb1_J5491"
        SQLSTR = SQLSTR & ", tb1.J2491 As tb1_J2491"
        SQLSTR = SQLSTR & ", tb1.J3491 As tb1_J3491"

        SQLSTR = SQLSTR & ", tb1.J5791 As tb1_J5791"
        SQLSTR = SQLSTR & ", tb1.J2791 As tb1_J2791"
        SQLSTR = SQLSTR & ", tb1.J3791 As tb1_J3791"


        SQLSTR = SQLSTR & " FROM JISY07012 As tb1 "

        SQLSTR = SQLSTR & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=05 "
        J060121CHK = False
        Try
            RS = dbj.ExecuteSql2(SQLSTR)

            If RS.HasRows Then
                While RS.Read
                    Dim DTnendo As DateTime = RS("tb1_NENDO")

                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = RS("tb1_NENDO")
                    If Not IsDBNull(RS("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = RS("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = RS("tb1_TCD")
                    HJERRW(3, OUTCNT) = RS("tb1_HCD")

                    HJERRW(4, OUTCNT) = 718
                    HJERRW(5, OUTCNT) = "様式第６－１（その２－１）"
                    HJERRW(6, OUTCNT) = "EJ61211"
                    HJERRW(86, OUTCNT) = Val(RS("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(RS("tb1_J2191") + RS("tb1_J3191") + 0).ToString("#,0")
                    ' For example, J2191 = 40 and J3191 = 60 must give J5191 = 100 for "○"; any
                    ' other value gives "×".
                    HJERRW(246, OUTCNT) = If((RS("tb1_J5191") + 0) = (RS("tb1_J2191") + RS("tb1_J3191") + 0), "○", "×")

                    HJERRW(7, OUTCNT) = "EJ61212"
                    HJERRW(87, OUTCNT) = Val(RS("tb1_J5491") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(RS("tb1_J2491") + RS("tb1_J3491") + 0).ToString("#,0")
                    HJERRW(247, OUTCNT) = If((RS("tb1_J5491") + 0) = (RS("tb1_J2491") + RS("tb1_J3491") + 0), "○", "×")

                    HJERRW(8, OUTCNT) = "EJ61213"
                    HJERRW(88, OUTCNT) = Val(RS("tb1_J5791") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(RS("tb1_J2791") + RS("tb1_J3791") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If((RS("tb1_J5791") + 0) = (RS("tb1_J2791") + RS("tb1_J3791") + 0), "○", "×")

                End While
            End If


            RS.Dispose()
            RS = Nothing

        Catch ex As Exception
            Throw New Exception("J060121CHK " & ex.Message, ex)


        Finally

            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        J060121CHK = True

    End Function

    ''' <summary>
    ''' Same checks as J060121CHK, applied to DIV=08 rows and recorded with form number 719 and its
    ''' own form name.
    ''' </summary>
    Public Function J060122CHK(g選択 As Integer) As Boolean

        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        SQLSTR = "SELECT "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TUKI As tb1_TUKI"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"

        SQLSTR = SQLSTR & ", tb1.J5191 As tb1_J5191"
        SQLSTR = SQLSTR & ", tb1.J2191 As tb1_J2191"
        SQLSTR = SQLSTR & ", tb1.J3191 As tb1_J3191"


        SQLSTR = SQLSTR & ", tb1.J5491 As tb1_J5491"
        SQLSTR = SQLSTR & ", tb1.J2491 As tb1_J2491"
        SQLSTR = SQLSTR & ", tb1.J3491 As tb1_J3491"

        SQLSTR = SQLSTR & ", tb1.J5791 As tb1_J5791"
        SQLSTR = SQLSTR & ", tb1.J2791 As tb1_J2791"
        SQLSTR = SQLSTR & ", tb1.J3791 As tb1_J3791"


        SQLSTR = SQLSTR & " FROM JISY07012 As tb1 "

        SQLSTR = SQLSTR & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=08 "
        J060122CHK = False
        Try
            RS = dbj.ExecuteSql2(SQLSTR)

            If RS.HasRows Then
                While RS.Read
                    Dim DTnendo As DateTime = RS("tb1_NENDO")

                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = RS("tb1_NENDO")
                    If Not IsDBNull(RS("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = RS("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = RS("tb1_TCD")
                    HJERRW(3, OUTCNT) = RS("tb1_HCD")

                    ' The check IDs written here are the same EJ61211 to EJ61213 as in J060121CHK;
                    ' form number and name in slots 4 and 5 tell the two apart.
                    HJERRW(4, OUTCNT) = 719
                    HJERRW(5, OUTCNT) = "様式第６－１（その２－２）"
                    HJERRW(6, OUTCNT) = "EJ61211"
                    HJERRW(86, OUTCNT) = Val(RS("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(RS("tb1_J2191") + RS("tb1_J3191") + 0).ToString("#,0")
                    HJERRW(246, OUTCNT) = If((RS("tb1_J5191") + 0) = (RS("tb1_J2191") + RS("tb1_J3191") + 0), "○", "×")

                    HJERRW(7, OUTCNT) = "EJ61212"
                    HJERRW(87, OUTCNT) = Val(RS("tb1_J5491") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(RS("tb1_J2491") + RS("tb1_J3491") + 0).ToString("#,0")
                    HJERRW(247, OUTCNT) = If((RS("tb1_J5491") + 0) = (RS("tb1_J2491") + RS("tb1_J3491") + 0), "○", "×")

                    HJERRW(8, OUTCNT) = "EJ61213"
                    HJERRW(88, OUTCNT) = Val(RS("tb1_J5791") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(RS("tb1_J2791") + RS("tb1_J3791") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If((RS("tb1_J5791") + 0) = (RS("tb1_J2791") + RS("tb1_J3791") + 0), "○", "×")

                End While
            End If


            RS.Dispose()
            RS = Nothing

        Catch ex As Exception
            Throw New Exception("J060122CHK " & ex.Message, ex)


        Finally

            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped the Try block.
        J060122CHK = True

    End Function
End Class
