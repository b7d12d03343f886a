' Checks the rows of JISY08F31A for the current year and prefecture and adds one result column per
' row to HJERRW, advancing OUTCNT. With g選択 0 only the current insurer is read; with 1, every
' insurer whose 保険者マスタ SEL is 1. Each result holds the year, a date from CHKKEY, the codes, J0010,
' the formatted J0011 and a mark. Errors are rethrown with the function name.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ' <summary>
    ' 様式第７－３（その５）附表のチェック
    ' </summary><param name="g選択">0：基本選択 1：事業所選択</param>
    ' <returns>True:OK False:NG</returns>
    Public Function J07035FCHK(ByVal g選択 As Integer) As Boolean

        Dim Rs As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        SQLSTR = ""
        SQLSTR = "SELECT "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.CHKKEY As tb1_CHKKEY"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ", tb1.J0010 As tb1_J0010"
        SQLSTR = SQLSTR & ", tb1.J0011 As tb1_J0011"
        SQLSTR = SQLSTR & " FROM JISY08F31A As tb1 "
        ' SQL AND binds tighter than OR, so g選択 turns on exactly one branch. HCD is further
        ' limited to 1–299.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        J07035FCHK = False
        Try

            Rs = dbj.ExecuteSql2(SQLSTR)
            If Rs.HasRows Then

                Dim W印 As Decimal
                Dim Y印 As Decimal
                Do While Rs.Read = True
                    Dim N1 As Date = Rs("tb1_NENDO")
                    W印 = If(Rs("tb1_J0010") = "" And Rs("tb1_J0011") <> 0, 1, 0)
                    Y印 = If(Rs("tb1_J0010") <> "" And Rs("tb1_J0011") = 0, 1, 0)

                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so each record is a column
                    ' indexed by OUTCNT.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = Rs("tb1_NENDO") ' 年度 
                    ' Two characters of CHKKEY at zero-based offset 15 are read as a number.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(Rs("tb1_CHKKEY").SubString(15, 2)), "D") 'yyyyMMdd
                    HJERRW(2, OUTCNT) = Rs("tb1_TCD") ' 都道府県番号
                    HJERRW(3, OUTCNT) = Rs("tb1_HCD") ' 保険者番号
                    HJERRW(4, OUTCNT) = 505
                    HJERRW(5, OUTCNT) = "様式第７－３（その５）附表"
                    ' The code is blank only when J0010 is empty and J0011 is zero.
                    HJERRW(6, OUTCNT) = If(Rs("tb1_J0010") = "" And Rs("tb1_J0011") = 0, "", "EJ73F01")
                    HJERRW(86, OUTCNT) = Rs("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(Rs("tb1_J0011")).ToString("#,0")
                    ' For example, J0010 empty and J0011 = 5 gives W印 = 1 and "×". Both filled or
                    ' both empty give "○".
                    HJERRW(246, OUTCNT) = If(W印 + Y印 = 0, "○", If(W印 = 1, "×", If(Y印 = 1, "△", "")))
                Loop
            End If
            Rs.Dispose()
            Rs = Nothing

        Catch ex As Exception
            Throw New Exception("J07035FCHK " & ex.Message, ex)
        Finally
            If Not Rs Is Nothing Then
                Rs.Dispose()
            End If
        End Try
        J07035FCHK = True
    End Function

End Class
