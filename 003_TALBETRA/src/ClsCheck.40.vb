' Checks the two 7-2-1 (part 1) attachment tables, the main sheet and its continuation sheet, for
' agreement between the J0010 text and the J0011 amount. Both functions run the same query for the
' year in gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ through dbj.ExecuteSql2. Each returned record
' becomes one row of the shared HJERRW array, indexed by the shared OUTCNT counter. The functions
' differ only in table, form number and title.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsCheck

#Region "７－２－１（その1）附表"
    '------------------------------------------------------------------
    Public Function J07021FCHK(ByVal g選択 As Integer) As Boolean

        Dim rc As OdbcDataReader = Nothing

        Dim strSQL As String = ""

        J07021FCHK = False

        '********************************************************************************
        'JISY08F221(７－２－１（その1）附表)
        strSQL = ""
        strSQL = strSQL & "SELECT "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.CHKKEY As tb1_CHKKEY"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0010 As tb1_J0010"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"

        strSQL = strSQL & " FROM JISY08F221 As tb1 "

        ' AND binds before OR, so g選択=0 keeps only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択=1 keeps
        ' every insurer whose 保険者マスタ row has SEL=1. For example, g選択=0 yields "AND 0=0 OR ... AND
        ' 0=1", leaving only the first branch. Both cases are limited to HCD 1 through 887.
        strSQL = strSQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND " _
                        & "((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR " _
                        & "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" _
                        & " AND tb1.HCD between 001 AND 887 "

        Try

            rc = dbj.ExecuteSql2(strSQL)
            If rc.HasRows Then
                Do While rc.Read()
                    Dim w_NENDO As Date = rc.Item("tb1_NENDO")

                    ' checkNO1 flags an empty J0010 with a nonzero J0011, and checkNO2 flags the
                    ' reverse. At most one of them can be 1, since one needs J0010 empty and the
                    ' other needs it filled.
                    Dim checkNO1 As Decimal = If(rc.Item("tb1_J0010") = "" And rc.Item("tb1_J0011") <> 0, 1, 0)
                    Dim checkNO2 As Decimal = If(rc.Item("tb1_J0010") <> "" And rc.Item("tb1_J0011") = 0, 1, 0)


                    OUTCNT = OUTCNT + 1
                    ' Preserve can resize only the last dimension, so the 401 columns stay fixed
                    ' and OUTCNT indexes the second dimension.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = rc.Item("tb1_NENDO") '年度

                    ' Val of the two characters at position 15 of CHKKEY goes to HIdukeWA. A
                    ' CHKKEY shorter than 17 characters makes Substring throw.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(rc.Item("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = rc.Item("tb1_TCD") '都道府県コード
                    HJERRW(3, OUTCNT) = rc.Item("tb1_HCD") '保険者コード
                    HJERRW(4, OUTCNT) = 151
                    HJERRW(5, OUTCNT) = "様式第７－２（その１）附表"
                    HJERRW(6, OUTCNT) = If(rc.Item("tb1_J0010") = "" And rc.Item("tb1_J0011") = 0, "", "EJ72F01")

                    HJERRW(86, OUTCNT) = rc.Item("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(rc.Item("tb1_J0011")).ToString("#,0")

                    ' The mark is ○ when neither flag is set, × for an amount without text, and △
                    ' for text without an amount. For example, an empty J0010 with J0011 = 5 gives
                    ' checkNO1 = 1 and ×.
                    HJERRW(246, OUTCNT) = If(checkNO1 + checkNO2 = 0, "○", If(checkNO1 = 1, "×", If(checkNO2 = 1, "△", "")))

                Loop

            End If

            ' After a normal dispose, rc is cleared so Finally skips it. Finally still releases
            ' the reader when the loop throws.
            rc.Dispose()
            rc = Nothing

        Catch ex As Exception
            ' The function name is prefixed and the original kept as the inner exception. The
            ' False set at entry is never returned to the caller.
            Throw New Exception("J07021FCHK " & ex.Message, ex)
        Finally
            If Not rc Is Nothing Then
                rc.Dispose()
                rc = Nothing
            End If

        End Try
        J07021FCHK = True

    End Function
    '------------------------------------------------------------------
    Public Function J07021FZCHK(ByVal g選択 As Integer) As Boolean

        Dim rc As OdbcDataReader = Nothing

        Dim strSQL As String = ""

        J07021FZCHK = False

        '********************************************************************************
        'JISY08F21F(７－２－１（その1）附表続紙)
        strSQL = ""
        strSQL = strSQL & "SELECT "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.CHKKEY As tb1_CHKKEY"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0010 As tb1_J0010"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"

        strSQL = strSQL & " FROM JISY08F21F As tb1 "

        strSQL = strSQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND " _
                        & "((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR " _
                        & "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" _
                        & " AND tb1.HCD between 001 AND 887 "

        Try

            rc = dbj.ExecuteSql2(strSQL)
            If rc.HasRows Then
                Do While rc.Read()
                    Dim w_NENDO As Date = rc.Item("tb1_NENDO")

                    Dim checkNO1 As Decimal = If(rc.Item("tb1_J0010") = "" And rc.Item("tb1_J0011") <> 0, 1, 0)
                    Dim checkNO2 As Decimal = If(rc.Item("tb1_J0010") <> "" And rc.Item("tb1_J0011") = 0, 1, 0)


                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = rc.Item("tb1_NENDO") '年度

                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(rc.Item("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = rc.Item("tb1_TCD") '都道府県コード
                    HJERRW(3, OUTCNT) = rc.Item("tb1_HCD") '保険者コード
                    ' 152 and the continuation-sheet title set these rows apart from the 151 rows
                    ' that J07021FCHK appends to the same array.
                    HJERRW(4, OUTCNT) = 152
                    HJERRW(5, OUTCNT) = "様式第７－２（その１）附表続紙"
                    HJERRW(6, OUTCNT) = If(rc.Item("tb1_J0010") = "" And rc.Item("tb1_J0011") = 0, "", "EJ72F01")

                    HJERRW(86, OUTCNT) = rc.Item("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(rc.Item("tb1_J0011")).ToString("#,0")

                    HJERRW(246, OUTCNT) = If(checkNO1 + checkNO2 = 0, "○", If(checkNO1 = 1, "×", If(checkNO2 = 1, "△", "")))

                Loop

            End If

            rc.Dispose()
            rc = Nothing

        Catch ex As Exception
            Throw New Exception("J07021FZCHK " & ex.Message, ex)
        Finally
            If Not rc Is Nothing Then
                rc.Dispose()
                rc = Nothing
            End If

        End Try
        J07021FZCHK = True

    End Function
    '------------------------------------------------------------------

#End Region

End Class
