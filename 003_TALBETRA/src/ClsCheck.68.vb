' Checks each row of JISY08F31B for the current year and prefecture, requiring its J0010 text and
' J0011 amount to be both filled or both empty, and appends one result row per record to the
' HJERRW array, counting rows in OUTCNT. Neither is declared here, so both carry over between
' calls.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class ClsCheck

    ' *********************************************************************************
    '   機能: 月額集計チェック            (様式第７－３（その６）附表）
    '
    '   戻値: TRUE          ：成功
    '         FALSE         ：失敗
    ' *********************************************************************************
    Public Function J07036FCHK(ByVal g選択 As Integer) As Boolean

        Dim READ_Renamed As OdbcDataReader = Nothing
        Dim SQLSTR As String
        SQLSTR = ""

        SQLSTR = "SELECT "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.CHKKEY As tb1_CHKKEY"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ", tb1.J0010 As tb1_J0010"
        SQLSTR = SQLSTR & ", tb1.J0011 As tb1_J0011"
        SQLSTR = SQLSTR & " FROM JISY08F31B As tb1 "
        ' g選択 is pasted in as a number, so the test is either 0=0 or 1=1. Because SQL AND binds
        ' tighter than OR, mode 0 keeps only the current insurer, and mode 1 keeps every insurer
        ' whose 保険者マスタ SEL is 1.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'" & " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        J07036FCHK = False

        Try

            READ_Renamed = dbj.ExecuteSql2(SQLSTR)

            If READ_Renamed.HasRows = True Then

                Dim RCD_04, RCD_05 As Decimal

                While READ_Renamed.Read()

                    Dim 作成年月日 As Date = READ_Renamed("tb1_NENDO")
                    ' RCD_04 flags an amount with no text, and RCD_05 flags text with a zero
                    ' amount. For example, J0010="" and J0011=5 gives RCD_04=1.
                    RCD_04 = If((READ_Renamed("tb1_J0010") = "") And (READ_Renamed("tb1_J0011") <> 0), 1, 0)
                    RCD_05 = If((READ_Renamed("tb1_J0010") <> "") And (READ_Renamed("tb1_J0011") = 0), 1, 0)

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only grow the last dimension, so the row counter is the
                    ' second index.
                    ReDim Preserve HJERRW(400, OUTCNT) '他の様式で400を使用している
                    HJERRW(0, OUTCNT) = READ_Renamed("tb1_NENDO")
                    HJERRW(1, OUTCNT) = HIdukeWA(DateTime.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(READ_Renamed("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = READ_Renamed("tb1_TCD")
                    HJERRW(3, OUTCNT) = READ_Renamed("tb1_HCD")
                    HJERRW(4, OUTCNT) = 507                                   '帳票NO
                    HJERRW(5, OUTCNT) = "様式第７－３（その６）附表"                       '帳票名

                    ' The error code is set whenever either field is filled, even if the mark
                    ' below is ○.
                    HJERRW(6, OUTCNT) = If((READ_Renamed("tb1_J0010") = "") And (READ_Renamed("tb1_J0011") = 0), "", "EJ73F01") 'エラー種類
                    HJERRW(86, OUTCNT) = READ_Renamed("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(READ_Renamed("tb1_J0011")).ToString("#,0")
                    ' The mark is ○ when both fields are filled or both empty, × for an amount
                    ' without text, and △ for text without an amount.
                    HJERRW(246, OUTCNT) = If(RCD_04 + RCD_05 = 0, "○", If(RCD_04 = 1, "×", If(RCD_05 = 1, "△", "")))         '支給額と件数項目の有無チェック
                End While
            End If
            READ_Renamed.Dispose()
            ' Clearing the reader here stops Finally from disposing it a second time.
            READ_Renamed = Nothing

        Catch ex As Exception
            ' Every failure surfaces as this exception, so the function never returns False.
            Throw New Exception("J07036FCHK " & ex.Message, ex)
        Finally
            If READ_Renamed Is Nothing = False Then
                READ_Renamed.Dispose()
            End If
        End Try

        J07036FCHK = True

    End Function

End Class
