' Checks one supplementary table for consistency between a text field and an amount field.
' J07045FCHK queries the rows for the current year and prefecture over ODBC, then writes one
' result column per row into the class-level HJERRW array. It advances the class-level OUTCNT
' counter, so results from repeated checks accumulate in the same array.
Option Explicit On

Imports System.Web
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Net.Mail
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class ClsCheck

#Region "チェック記録"

#Region "①附表（その5）"

#Region "J07045FCHK （146100）"
    Function J07045FCHK(ByVal g選択 As Integer) As Boolean

        '2.様式第７－４（その５）附表\①附表（その５）.doc

        Dim drJ07 As OdbcDataReader = Nothing
        Dim sqlJ07 As String = ""

        Dim i As Integer = 0
        Dim str法別番号 As String = ""
        Const CHK確認日 As Integer = 246
        Const CHK負担金額0 As Integer = 86
        Const CHK負担金額1 As Integer = 166


        'sql文構築
        sqlJ07 = "SELECT "
        '1.入力形式チェック   
        sqlJ07 = sqlJ07 & " tb1.NENDO As tb1_NENDO"
        sqlJ07 = sqlJ07 & ", tb1.CHKKEY As tb1_CHKKEY"
        sqlJ07 = sqlJ07 & ", tb1.TCD As tb1_TCD"
        sqlJ07 = sqlJ07 & ", tb1.HCD As tb1_HCD"
        sqlJ07 = sqlJ07 & ", tb1.J0010 As tb1_J0010"
        sqlJ07 = sqlJ07 & ", tb1.J0011 As tb1_J0011"

        sqlJ07 = sqlJ07 & " FROM JISY08F41A As tb1 "

        ' Because AND binds tighter than OR, rows match either the current insurer when g選択 is 0,
        ' or any insurer whose master SEL is 1 when g選択 is 1; both cases are limited to HCD 1
        ' through 299.
        sqlJ07 = sqlJ07 & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & " AND " & g選択 & "=0" _
                & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1" _
                & " AND " & g選択 & "=1))" _
                & " AND tb1.HCD between 001 AND 299 "

        J07045FCHK = False
        Try
            drJ07 = dbj.ExecuteSql2(sqlJ07)
            If (drJ07.HasRows) Then
                '１行ずつ読込む
                Do While drJ07.Read()

                    '1.入力形式チェック
                    Dim d3 As Date = drJ07("tb1_NENDO")
                    Dim b As Decimal
                    Dim a As Decimal
                    '0=空白、ありえない
                    b = If(drJ07("tb1_J0010") = "" And drJ07("tb1_J0011") <> 0, 1, 0)
                    a = If(drJ07("tb1_J0010") <> "" And drJ07("tb1_J0011") = 0, 1, 0)

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so each row is stored as a
                    ' column indexed by OUTCNT.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = drJ07("tb1_NENDO")                  '年度
                    ' The month is read from characters 16 and 17 of CHKKEY.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(drJ07("tb1_CHKKEY").SubString(15, 2)), "D") '月度
                    HJERRW(2, OUTCNT) = drJ07("tb1_TCD")                    '都道府県
                    HJERRW(3, OUTCNT) = drJ07("tb1_HCD")                    '保険者 
                    HJERRW(4, OUTCNT) = 603              '帳票番号
                    HJERRW(5, OUTCNT) = "様式第７－４（その５）附表"         '帳票名
                    ' The error ID stays empty only when the text is empty and the amount is zero.
                    HJERRW(6, OUTCNT) = If(drJ07("tb1_J0010") = "" And drJ07("tb1_J0011") = 0, "", "EJ74F01")        'エラー項目ID

                    HJERRW(CHK負担金額0, OUTCNT) = drJ07("tb1_J0010")  '①医療給付費
                    HJERRW(CHK負担金額1, OUTCNT) = Val(drJ07("tb1_J0011")).ToString("#,0")  '②の③合計
                    HJERRW(CHK確認日, OUTCNT) = If((b + a) = 0, "○", If(b = 1, "×", If(a = 1, "△", ""))) '判定

                Loop
            End If
            drJ07.Dispose()
            drJ07 = Nothing
        Catch ex As Exception
            Throw New Exception("J07045FCHK " & ex.Message, ex)
        Finally
            ' Disposes the reader only when it was not already released, such as after an
            ' exception.
            If drJ07 IsNot Nothing Then drJ07.Dispose()
        End Try

        ' Any failure rethrows, so the function returns True whenever it returns.
        J07045FCHK = True
    End Function
#End Region

#End Region

#End Region

End Class
