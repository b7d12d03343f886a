' Two checks read the rows for the year gﾈﾝﾄﾞ and the code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, from JISY09F21 and
' JISY09F21B. Each row is rated by whether J0010 is empty and J0011 is zero, and written into a
' new column of the shared array HJERRW, advancing the shared counter OUTCNT. The two methods
' differ only in table, numeric code and title text. Neither resets OUTCNT, so calls in sequence
' append after earlier results.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsCheck
    Public Function J08021FCHK(ByVal g選択 As Integer) As Boolean
        Dim SQL As String
        Dim RS As OdbcDataReader = Nothing
        SQL = ""
        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.CHKKEY As tb1_CHKKEY"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0010 As tb1_J0010"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & " FROM JISY09F21 As tb1 "
        ' AND binds tighter than OR. With g選択=0 only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With
        ' g選択=1, any HCD whose 保険者マスタ row has SEL=1 matches. Any other g選択 matches nothing.
        SQL = SQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' " _
                  & "AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                  & "AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 " _
                  & "OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) " _
                  & "AND tb1.HCD between 300 AND 887 "
        ' Errors are rethrown, so a caller either gets True or an exception.
        J08021FCHK = False
        Try
            'SQLの実行
            RS = DirectCast(dbj.ExecuteSql2(SQL), OdbcDataReader)
            If RS.HasRows = True Then
                While RS.Read() = True
                    Dim Date1 = CDate(RS.Item("tb1_NENDO"))
                    ' The two flags are mutually exclusive: J0010 empty with J0011 nonzero, or
                    ' J0010 filled with J0011 zero.
                    Dim エラ0計 As Decimal = If(RS.Item("tb1_J0010") = "" And RS.Item("tb1_J0011") <> 0, 1, 0)
                    Dim エラ2計 As Decimal = If(RS.Item("tb1_J0010") <> "" And RS.Item("tb1_J0011") = 0, 1, 0)
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so each row becomes a
                    ' column and the 0–400 field index stays fixed.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = CStr(RS.Item("tb1_NENDO"))
                    ' Characters 15–16 of CHKKEY go through Val, so "07" becomes "7", and are
                    ' passed with gﾈﾝﾄﾞ formatted as yyyyMMdd.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(CStr(gﾈﾝﾄﾞ)).ToString("yyyyMMdd"), CStr(Val(RS.Item("tb1_CHKKEY").SubString(15, 2))), "D")
                    HJERRW(2, OUTCNT) = CStr(RS.Item("tb1_TCD"))
                    HJERRW(3, OUTCNT) = CStr(RS.Item("tb1_HCD"))
                    HJERRW(4, OUTCNT) = CStr(653)
                    HJERRW(5, OUTCNT) = "様式第８－２（その１）附表"
                    ' The code is blank only when both fields are empty or zero. For example,
                    ' J0010="" with J0011=5 yields EJ82F01.
                    HJERRW(6, OUTCNT) = If(RS.Item("tb1_J0010") = "" And RS.Item("tb1_J0011") = 0, "", "EJ82F01")
                    HJERRW(86, OUTCNT) = CStr(RS.Item("tb1_J0010"))
                    HJERRW(166, OUTCNT) = Val(RS.Item("tb1_J0011")).ToString("#,0")
                    ' Both filled, or both empty and zero, gives ○. J0010="" with J0011=3 gives ×.
                    ' J0010="A" with J0011=0 gives △.
                    HJERRW(246, OUTCNT) = If(エラ0計 + エラ2計 = 0, "○", If(エラ0計 = 1, "×", If(エラ2計 = 1, "△", "")))
                End While
            End If
            ' Clearing RS here stops the Finally block from disposing the reader a second time.
            RS.Dispose() : RS = Nothing
            J08021FCHK = True
            Exit Function
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is
            ' prefixed to its message.
            Throw New Exception("J08021FCHK" & " " & ex.Message, ex)
        Finally
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Same query and rating as J08021FCHK, but it reads JISY09F21B.
    ''' </summary>
    Public Function J08021FZCHK(ByVal g選択 As Integer) As Boolean
        Dim SQL As String
        Dim RS As OdbcDataReader = Nothing
        SQL = ""
        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.CHKKEY As tb1_CHKKEY"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0010 As tb1_J0010"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & " FROM JISY09F21B As tb1 "
        SQL = SQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' " _
                  & "AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                  & "AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 " _
                  & "OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) " _
                  & "AND tb1.HCD between 300 AND 887 "
        J08021FZCHK = False
        Try
            'SQLの実行
            RS = DirectCast(dbj.ExecuteSql2(SQL), OdbcDataReader)
            If RS.HasRows = True Then
                While RS.Read() = True
                    Dim Date1 = CDate(RS.Item("tb1_NENDO"))
                    Dim エラ0計 As Decimal = If(RS.Item("tb1_J0010") = "" And RS.Item("tb1_J0011") <> 0, 1, 0)
                    Dim エラ2計 As Decimal = If(RS.Item("tb1_J0010") <> "" And RS.Item("tb1_J0011") = 0, 1, 0)
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = CStr(RS.Item("tb1_NENDO"))
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(CStr(gﾈﾝﾄﾞ)).ToString("yyyyMMdd"), CStr(Val(RS.Item("tb1_CHKKEY").SubString(15, 2))), "D")
                    HJERRW(2, OUTCNT) = CStr(RS.Item("tb1_TCD"))
                    HJERRW(3, OUTCNT) = CStr(RS.Item("tb1_HCD"))
                    ' This code and the title on the next line are the only fields that tell these
                    ' rows apart from J08021FCHK's rows.
                    HJERRW(4, OUTCNT) = CStr(654)
                    HJERRW(5, OUTCNT) = "様式第８－２（その１）附表続紙"
                    HJERRW(6, OUTCNT) = If(RS.Item("tb1_J0010") = "" And RS.Item("tb1_J0011") = 0, "", "EJ82F01")
                    HJERRW(86, OUTCNT) = CStr(RS.Item("tb1_J0010"))
                    HJERRW(166, OUTCNT) = Val(RS.Item("tb1_J0011")).ToString("#,0")
                    HJERRW(246, OUTCNT) = If(エラ0計 + エラ2計 = 0, "○", If(エラ0計 = 1, "×", If(エラ2計 = 1, "△", "")))
                End While
            End If
            ' Normal exit path. Finally still runs but finds RS already Nothing.
            RS.Dispose() : RS = Nothing
            J08021FZCHK = True
            Exit Function
        Catch ex As Exception
            Throw New Exception("J08021FZCHK" & " " & ex.Message, ex)
        Finally
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try
    End Function
End Class
