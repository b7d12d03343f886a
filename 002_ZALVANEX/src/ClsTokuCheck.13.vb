' Runs three row checks against the tables GETUC02, GETUC03 and GETUC04. Each matched record adds
' one result row to the shared grid GETUERRW and advances the shared counter OUTCNT. Each method
' builds a SELECT filtered by gﾈﾝｹﾞﾂ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with g選択 choosing between one HCD and
' every HCD marked SEL=1 in 保険者マスタ, and reads it through dbj.ExecuteSql2. Each row holds key
' fields in slots 0 to 6. For each check code at slot c, it holds the shown value at c+84, the
' reference at c+168 and a ○ or △ mark at c+252.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck


#Region "エラーチェック(EGC12～14)"
    ''' <summary>
    ''' Compares G0C229 with G0C230 for each matched GETUC02 row under code EGC1002. It returns True
    ''' whenever it finishes, because any failure is rethrown rather than returned as False.
    ''' </summary>
    Public Function CHKGC12_3(ByVal g選択 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim cmd As String = ""

        cmd = "SELECT "
        cmd += " tb1.NENDO As tb1_NENDO"
        cmd += ", tb1.TUKI As tb1_TUKI"
        cmd += ", tb1.TCD As tb1_TCD"
        cmd += ", tb1.HCD As tb1_HCD"
        cmd += ", tb1.G0C229 As tb1_G0C229"
        cmd += ", tb1.G0C230 As tb1_G0C230"


        cmd += " FROM GETUC02 As tb1 "

        ' g選択 is written into the SQL as a literal, so 0 gives "0=0 AND tb1.HCD=…" and keeps only
        ' rows for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. A value of 1 keeps rows whose 保険者マスタ entry has SEL=1, and any
        ' other value matches nothing, leaving OUTCNT unchanged.
        cmd += " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        CHKGC12_3 = False
        Try
            rs = dbj.ExecuteSql2(cmd)
            If rs.HasRows = True Then
                While rs.Read()
                    ' Converting NENDO to Date throws on DBNull, so every returned row needs a
                    ' NENDO value or the whole call fails through the Catch below.
                    Dim tb1_NENDO As Date = rs("tb1_NENDO")
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why rows run along
                    ' the second index. Because OUTCNT is incremented first, a run starting from
                    ' OUTCNT=0 fills rows from index 1.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    GETUERRW(0, OUTCNT) = Date.Parse(rs.Item("tb1_NENDO")).ToString("yyyy/MM/dd")
                    ' When TUKI is null, slot 1 holds an empty string instead of a formatted date.
                    If Not IsDBNull(rs.Item("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(rs.Item("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = rs.Item("tb1_TCD")
                    GETUERRW(3, OUTCNT) = rs.Item("tb1_HCD")
                    ' Slots 4 and 5 get the same constant and label in all three methods; only the
                    ' check codes differ.
                    GETUERRW(4, OUTCNT) = 31
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（１）"
                    GETUERRW(6, OUTCNT) = "EGC1002"
                    ' Val yields a Double, and "#,0" adds group separators with no decimals, so
                    ' 1234567 becomes "1,234,567" under the current culture.
                    GETUERRW(90, OUTCNT) = Val(rs.Item("tb1_G0C229")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(rs.Item("tb1_G0C230")).ToString("#,0")
                    ' The mark compares the raw column values rather than the formatted strings:
                    ' equal values give ○, otherwise △.
                    GETUERRW(258, OUTCNT) = If(rs.Item("tb1_G0C229") = rs.Item("tb1_G0C230"), "○", "△")

                End While
            End If
            ' Setting rs to Nothing after the normal Dispose stops the Finally block from
            ' disposing it a second time. After an exception, the Finally block does the disposal.
            rs.Dispose()
            rs = Nothing
        Catch ex As Exception
            ' The method name prefix shows which check failed, and the original exception is kept
            ' as InnerException.
            Throw New Exception("CHKGC12_3 " + ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        CHKGC12_3 = True
    End Function

    ''' <summary>
    ''' Uses the same layout as CHKGC12_3 over GETUC03 under code EGC1003, plus three checks that
    ''' expect zero.
    ''' </summary>
    Public Function CHKGC13_3(ByVal g選択 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim cmd As String = ""

        cmd = "SELECT "
        cmd += " tb1.NENDO As tb1_NENDO"
        cmd += ", tb1.TUKI As tb1_TUKI"
        cmd += ", tb1.TCD As tb1_TCD"
        cmd += ", tb1.HCD As tb1_HCD"
        cmd += ", tb1.G0C283 As tb1_G0C283"
        cmd += ", tb1.G0C284 As tb1_G0C284"
        cmd += ", tb1.G0C253 As tb1_G0C253"
        cmd += ", tb1.G0C254 As tb1_G0C254"
        cmd += ", tb1.G0C255 As tb1_G0C255"


        cmd += " FROM GETUC03 As tb1 "

        cmd += " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        CHKGC13_3 = False
        Try
            rs = dbj.ExecuteSql2(cmd)
            If rs.HasRows = True Then
                While rs.Read()
                    Dim tb1_NENDO As Date = rs("tb1_NENDO")
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    GETUERRW(0, OUTCNT) = Date.Parse(rs.Item("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(rs.Item("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(rs.Item("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = rs.Item("tb1_TCD")
                    GETUERRW(3, OUTCNT) = rs.Item("tb1_HCD")
                    GETUERRW(4, OUTCNT) = 31
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（１）"
                    GETUERRW(6, OUTCNT) = "EGC1003"
                    GETUERRW(90, OUTCNT) = Val(rs.Item("tb1_G0C283")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(rs.Item("tb1_G0C284")).ToString("#,0")
                    GETUERRW(258, OUTCNT) = If(rs.Item("tb1_G0C283") = rs.Item("tb1_G0C284"), "○", "△")
                    ' Each extra check uses the same offsets: code at 9, value at 93, reference at
                    ' 177 and mark at 261. EGC1056 and EGC1057 follow at slots 10 and 11.
                    GETUERRW(9, OUTCNT) = "EGC1055"
                    GETUERRW(93, OUTCNT) = Val(rs.Item("tb1_G0C253")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = 0.ToString("#,0")
                    ' Passes only when G0C253 is exactly zero; the reference slot shows the
                    ' literal 0 formatted as "0".
                    GETUERRW(261, OUTCNT) = If(rs.Item("tb1_G0C253") = 0, "○", "△")
                    GETUERRW(10, OUTCNT) = "EGC1056"
                    GETUERRW(94, OUTCNT) = Val(rs.Item("tb1_G0C254")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = 0.ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(rs.Item("tb1_G0C254") = 0, "○", "△")
                    GETUERRW(11, OUTCNT) = "EGC1057"
                    GETUERRW(95, OUTCNT) = Val(rs.Item("tb1_G0C255")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = 0.ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(rs.Item("tb1_G0C255") = 0, "○", "△")
                End While
            End If
            rs.Dispose()
            rs = Nothing
        Catch ex As Exception
            Throw New Exception("CHKGC13_3 " + ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        CHKGC13_3 = True
    End Function

    ''' <summary>
    ''' Uses the same layout over GETUC04 under code EGC1004, with one extra check, EGC1063, at slot
    ''' 9.
    ''' </summary>
    Public Function CHKGC14_3(ByVal g選択 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim cmd As String = ""

        cmd = "SELECT "
        cmd += " tb1.NENDO As tb1_NENDO"
        cmd += ", tb1.TUKI As tb1_TUKI"
        cmd += ", tb1.TCD As tb1_TCD"
        cmd += ", tb1.HCD As tb1_HCD"
        cmd += ", tb1.G0C337 As tb1_G0C337"
        cmd += ", tb1.G0C338 As tb1_G0C338"
        cmd += ", tb1.G0C300 As tb1_G0C300"

        cmd += " FROM GETUC04 As tb1 "

        cmd += " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        CHKGC14_3 = False
        Try
            rs = dbj.ExecuteSql2(cmd)
            If rs.HasRows = True Then
                While rs.Read()
                    Dim tb1_NENDO As Date = rs("tb1_NENDO")
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    GETUERRW(0, OUTCNT) = Date.Parse(rs.Item("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(rs.Item("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(rs.Item("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = rs.Item("tb1_TCD")
                    GETUERRW(3, OUTCNT) = rs.Item("tb1_HCD")
                    GETUERRW(4, OUTCNT) = 31
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（１）"
                    GETUERRW(6, OUTCNT) = "EGC1004"
                    GETUERRW(90, OUTCNT) = Val(rs.Item("tb1_G0C337")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(rs.Item("tb1_G0C338")).ToString("#,0")
                    GETUERRW(258, OUTCNT) = If(rs.Item("tb1_G0C337") = rs.Item("tb1_G0C338"), "○", "△")
                    GETUERRW(9, OUTCNT) = "EGC1063"
                    GETUERRW(93, OUTCNT) = Val(rs.Item("tb1_G0C300")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = 0.ToString("#,0")
                    ' Unlike the zero checks in CHKGC13_3, this gives ○ only when G0C300 is above
                    ' zero, while slot 177 still shows 0. For example, 5 gets ○, but 0 or −3 gets
                    ' △.
                    GETUERRW(261, OUTCNT) = If(rs.Item("tb1_G0C300") > 0, "○", "△")
                End While
            End If
            rs.Dispose()
            rs = Nothing
        Catch ex As Exception
            Throw New Exception("CHKGC14_3 " + ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        CHKGC14_3 = True
    End Function
#End Region

End Class
