' Reads JISY08F211 rows for the current NENDO and TCD, choosing either the current HCD or every
' HCD flagged SEL=1 in 保険者マスタ, within HCD 300–887. Each row is appended to the shared HJERRW array
' as a new column numbered by the shared OUTCNT, together with a mark comparing J0010 and J0011.
' Any failure is rethrown with the function name prefixed, so True is returned only after every
' row is stored.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    Public Function J08032FCHK(ByVal g選択 As Integer) As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim strsql As String = ""

        strsql = "SELECT "
        strsql = strsql & " tb1.NENDO As tb1_NENDO"
        strsql = strsql & ", tb1.CHKKEY As tb1_CHKKEY"
        strsql = strsql & ", tb1.TCD As tb1_TCD"
        strsql = strsql & ", tb1.HCD As tb1_HCD"
        strsql = strsql & ", tb1.J0010 As tb1_J0010"
        strsql = strsql & ", tb1.J0011 As tb1_J0011"
        strsql = strsql & " FROM JISY08F211 As tb1 "
        ' g選択 is written into the SQL as a literal, so "0=0" or "1=1" enables exactly one of the
        ' two HCD conditions.
        strsql = strsql & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 "
        J08032FCHK = False
        Try
            reader = dbj.ExecuteSql2(strsql)
            If reader.HasRows = True Then
                Do While reader.Read()
                    Dim wNENDO As Date = reader.Item("tb1_NENDO")
                    ' Each flag is 1 when exactly one of J0010 (text) and J0011 (number) is
                    ' filled; J0010="" with J0011=5 sets only this one.
                    Dim w局番はなくて枝番があった As Decimal = If(reader.Item("tb1_J0010") = "" And reader.Item("tb1_J0011") <> 0, 1, 0)
                    Dim w局番があって枝番がない As Decimal = If(reader.Item("tb1_J0010") <> "" And reader.Item("tb1_J0011") = 0, 1, 0)
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so each output row is a
                    ' column indexed by OUTCNT.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = reader.Item("tb1_NENDO")
                    ' SubString(15, 2) takes the 16th and 17th characters of CHKKEY.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(reader.Item("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = reader.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = reader.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = 660
                    HJERRW(5, OUTCNT) = "様式第８－３（その２）附表"
                    HJERRW(6, OUTCNT) = If(reader.Item("tb1_J0010") = "" And reader.Item("tb1_J0011") = 0, "", "EJ83F01")
                    HJERRW(86, OUTCNT) = reader.Item("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(reader.Item("tb1_J0011")).ToString("#,0")
                    ' ○ when both flags are 0, meaning both fields are filled or both are empty;
                    ' otherwise × or △ names the flag that is set.
                    HJERRW(246, OUTCNT) = If(w局番はなくて枝番があった + w局番があって枝番がない = 0, "○", If(w局番はなくて枝番があった = 1, "×", If(w局番があって枝番がない = 1, "△", "")))
                Loop
            End If
            ' Clearing reader here leaves the Finally disposal for the error path only.
            reader.Dispose()
            reader = Nothing
        Catch ex As Exception
            Throw New Exception("J08032FCHK " + ex.Message, ex)
        Finally
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
        J08032FCHK = True
    End Function

End Class
