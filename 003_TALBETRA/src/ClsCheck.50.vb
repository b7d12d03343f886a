' Checks one year's JISY08F21A rows for the current prefecture, covering insurer codes 001 to 299,
' and appends one result column per row to the shared HJERRW array, raising the shared OUTCNT
' counter. Each row is rated by whether J0010 and J0011 are filled together. Query errors are
' rethrown with the function name prefixed.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class ClsCheck

    Public Function J07025FCHK(g選択 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim SQL As String = ""

        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.CHKKEY As tb1_CHKKEY"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0010 As tb1_J0010"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & " FROM JISY08F21A As tb1 "
        ' Since AND binds tighter than OR, mode 0 keeps only the current insurer and mode 1 keeps
        ' insurers whose master SEL is 1. Any other g選択 matches nothing.
        SQL = SQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        J07025FCHK = False

        Try
            'データの取得
            myReader = dbj.ExecuteSql2(SQL)

            If myReader.HasRows = True Then

                While myReader.Read = True

                    'データが存在する場合 
                    '年度NEN      [tb1_NENDO] 
                    Dim gNEN As Date = myReader("tb1_NENDO")

                    Dim goukei9 As Decimal = If(myReader("tb1_J0010") = "" And myReader("tb1_J0011") <> 0, 1, 0) '金額のみ記載
                    Dim goukei10 As Decimal = If(myReader("tb1_J0010") <> "" And myReader("tb1_J0011") = 0, 1, 0) '支払件数のみ記載

                    OUTCNT += 1
                    ' Only the last dimension grows, so each row gets a new column and earlier
                    ' ones are kept.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = myReader("tb1_NENDO")
                    ' Takes two characters of CHKKEY, starting at index 15, as a number.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(myReader("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = myReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = myReader("tb1_HCD")
                    HJERRW(4, OUTCNT) = 305
                    HJERRW(5, OUTCNT) = "様式第７－２（その５）附表"
                    ' The EJ72F01 code is left blank only when J0010 is empty and J0011 is zero.
                    HJERRW(6, OUTCNT) = If(myReader("tb1_J0010") = "" And myReader("tb1_J0011") = 0, "", "EJ72F01")
                    HJERRW(86, OUTCNT) = myReader("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(myReader("tb1_J0011")).ToString("#,0")
                    ' J0010 empty with J0011=5 gives goukei9=1, so "×". Both filled, or both
                    ' empty, gives "○".
                    HJERRW(246, OUTCNT) = If((goukei9 + goukei10) = 0, "○", If(goukei9 = 1, "×", If(goukei10 = 1, "△", "")))
                End While
            End If

            myReader.Dispose()
            myReader = Nothing
        Catch ex As Exception
            Throw New Exception("J07025FCHK " & ex.Message, ex)
        Finally
            ' Disposes the reader only when an exception skipped the disposal above.
            If Not (myReader Is Nothing) Then
                myReader.Dispose()
            End If
        End Try

        J07025FCHK = True

    End Function

End Class
