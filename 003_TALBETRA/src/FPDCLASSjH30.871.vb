' Reads one quarter's past-result columns from table JB050012 for a given year, TCD and DIV. Each
' record is appended as a new row to the shared two-dimensional array JBNWK, and the shared
' counter OUTCNT is advanced. The four functions differ only in which column group they select
' (JB112x, JB113x, JB114x, JB115x) and in the two-digit suffix 12, 13, 14 or 15 written into the
' composite key in slot 3. Because every call extends the same array from the current OUTCNT,
' calling several functions in sequence accumulates their rows. With Option Strict Off, the reader
' values compared and assigned below are converted at run time.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports Microsoft.ReportingServices.RdlGenerator
Imports System.Web.UI.WebControls
Imports System.Threading.Thread

Partial Public Class FPDCLASSjH30

    '■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□
    '　過去実績
    '　第１クオーター
    '■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□
    Public Function JB52FD12(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The function never actually returns False: it either reaches the final True, including
        ' when no row matches, or it rethrows from the Catch block.
        JB52FD12 = False
        Dim tb1Reader As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim dbdate1 As Date
        Dim wk_dbKOTEI As String
        Dim wk_HNO As String
        Dim wk_nenkale As String = ""

        SQLtxt = "Select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ", tb1.TCD As tb1_TCD"
        SQLtxt += ", tb1.HCD As tb1_HCD"
        SQLtxt += ", tb1.JB1121 As tb1_JB1121"
        SQLtxt += ", tb1.JB1122 As tb1_JB1122"
        SQLtxt += ", tb1.JB1123 As tb1_JB1123"
        SQLtxt += ", tb1.JB1125 As tb1_JB1125"
        SQLtxt += ", tb1.JB1126 As tb1_JB1126"
        SQLtxt += ", tb1.DIV As tb1_DIV"
        SQLtxt += ", tb1.JB1127 As tb1_JB1127"
        SQLtxt += ", tb1.JB1128 As tb1_JB1128"
        SQLtxt += ", tb1.JB1129 As tb1_JB1129"

        SQLtxt += " from JB050012 As tb1 "
        ' Single quotes in the year are doubled so the value stays one SQL string literal. Val
        ' keeps only the leading numeric part of the TCD text, so "07" becomes 7, "13abc" becomes
        ' 13, and an empty string becomes 0. pDIV is an Integer and is appended as is.
        SQLtxt += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & "  and   tb1.DIV=" & pDIV

        JB52FD12 = False
        Try
            ' Whatever dbj.ExecuteSql2 returns is disposed in Finally, both when the loop
            ' completes and when a row conversion throws.
            tb1Reader = dbj.ExecuteSql2(SQLtxt)
            If tb1Reader.HasRows = True Then
                While tb1Reader.Read = True

                    ' NENDO is assigned to a Date, so the column must hold a value convertible to
                    ' Date or the late-bound conversion throws. Only its year is used, in the slot
                    ' 3 key.
                    dbdate1 = tb1Reader("tb1_NENDO")
                    ' An HCD of 0 maps to "0", 999 maps to "9", 888 maps to "8", and every other
                    ' code also falls through to "0".
                    wk_dbKOTEI = If(tb1Reader("tb1_HCD") = 0, "0", If(tb1Reader("tb1_HCD") = 999, "9", If(tb1Reader("tb1_HCD") = 888, "8", "0")))

                    ' The literal 12 becomes "12" whatever the row holds. This suffix is the only
                    ' key difference between these rows and those the other three functions
                    ' append.
                    wk_HNO = Integer.Parse(12).ToString("00")


                    ' OUTCNT is increased before the resize, so when the caller starts it at 0 the
                    ' first row lands at column index 1. ReDim Preserve can only grow the last
                    ' dimension, which is why rows are indexed by the second subscript.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = tb1Reader("tb1_NENDO")
                    ' TCD is padded to two digits, so 7 becomes "07" and 123 stays "123"; HCD on
                    ' the next line is padded to three, so 5 becomes "005".
                    JBNWK(1, OUTCNT) = Integer.Parse(tb1Reader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(tb1Reader("tb1_HCD")).ToString("000")
                    ' The key joins the four-digit year, the two-digit TCD, the one-character HCD
                    ' class and the suffix. For example, with TCD 7 and HCD 999 the result is the
                    ' year followed by "07", "9" and "12", which is nine characters in all.
                    JBNWK(3, OUTCNT) = dbdate1.ToString("yyyy") & Val(tb1Reader("tb1_TCD")).ToString("00") & wk_dbKOTEI & wk_HNO
                    JBNWK(4, OUTCNT) = tb1Reader("tb1_JB1121")
                    JBNWK(5, OUTCNT) = tb1Reader("tb1_JB1122")
                    JBNWK(6, OUTCNT) = tb1Reader("tb1_JB1123")
                    JBNWK(7, OUTCNT) = tb1Reader("tb1_JB1125")
                    JBNWK(8, OUTCNT) = tb1Reader("tb1_JB1126")
                    ' Slot 9 keeps JB1127 only for DIV 1, 4, 5 or 6 and stores 0 otherwise. Since
                    ' the WHERE clause fixes DIV to pDIV, every row of one call takes the same
                    ' branch.
                    JBNWK(9, OUTCNT) = If((tb1Reader("tb1_DIV") = 1 Or tb1Reader("tb1_DIV") = 4 Or tb1Reader("tb1_DIV") = 5 Or tb1Reader("tb1_DIV") = 6), tb1Reader("tb1_JB1127"), 0)
                    ' Slot 10 is narrower than slot 9: JB1128 is kept only for DIV 1 or 4, so DIV
                    ' 5 and 6 rows get 0 here but a value in slot 9.
                    JBNWK(10, OUTCNT) = If((tb1Reader("tb1_DIV") = 1 Or tb1Reader("tb1_DIV") = 4), tb1Reader("tb1_JB1128"), 0)
                    ' Slot 11 is copied without any DIV condition.
                    JBNWK(11, OUTCNT) = tb1Reader("tb1_JB1129")

                End While
            End If

        Catch ex As Exception
            ' The function name is prefixed to the message so the caller can tell which quarter
            ' failed, and the original exception is kept as InnerException.
            Throw New Exception("JB52FD12 " & ex.Message, ex)
        Finally
            If tb1Reader IsNot Nothing Then
                tb1Reader.Dispose()
            End If
        End Try

        ' This is reached only when no exception escaped, and it holds even when the reader had no
        ' rows and JBNWK was left untouched.
        JB52FD12 = True
    End Function
    '■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□
    '　過去実績
    '　第２クオーター
    '■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□
    Public Function JB52FD13(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Like the previous function, this returns True or throws. It reads the JB113x column
        ' group and tags its rows with suffix 13.
        JB52FD13 = False
        Dim tb1Reader As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim dbdate1 As Date
        Dim wk_dbKOTEI As String
        Dim wk_HNO As String
        Dim wk_nenkale As String = ""

        SQLtxt = "Select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ", tb1.TCD As tb1_TCD"
        SQLtxt += ", tb1.HCD As tb1_HCD"
        SQLtxt += ", tb1.JB1131 As tb1_JB1131"
        SQLtxt += ", tb1.JB1132 As tb1_JB1132"
        SQLtxt += ", tb1.JB1133 As tb1_JB1133"
        SQLtxt += ", tb1.JB1135 As tb1_JB1135"
        SQLtxt += ", tb1.JB1136 As tb1_JB1136"
        SQLtxt += ", tb1.DIV As tb1_DIV"
        SQLtxt += ", tb1.JB1137 As tb1_JB1137"
        SQLtxt += ", tb1.JB1138 As tb1_JB1138"
        SQLtxt += ", tb1.JB1139 As tb1_JB1139"

        SQLtxt += " from JB050012 As tb1 "
        ' The filter is identical across all four functions, so the same year, TCD and DIV select
        ' the same JB050012 records; only the copied columns differ.
        SQLtxt += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & "  and   tb1.DIV=" & pDIV

        JB52FD13 = False
        Try
            tb1Reader = dbj.ExecuteSql2(SQLtxt)
            If tb1Reader.HasRows = True Then
                While tb1Reader.Read = True

                    dbdate1 = tb1Reader("tb1_NENDO")
                    wk_dbKOTEI = If(tb1Reader("tb1_HCD") = 0, "0", If(tb1Reader("tb1_HCD") = 999, "9", If(tb1Reader("tb1_HCD") = 888, "8", "0")))

                    ' The suffix "13" separates these rows' slot 3 keys from the other quarters'
                    ' keys for the same year, TCD and HCD.
                    wk_HNO = Integer.Parse(13).ToString("00")

                    ' The array is resized once per record, so after this call OUTCNT equals the
                    ' previous count plus the number of rows read.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = tb1Reader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(tb1Reader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(tb1Reader("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = dbdate1.ToString("yyyy") & Val(tb1Reader("tb1_TCD")).ToString("00") & wk_dbKOTEI & wk_HNO
                    JBNWK(4, OUTCNT) = tb1Reader("tb1_JB1131")
                    JBNWK(5, OUTCNT) = tb1Reader("tb1_JB1132")
                    JBNWK(6, OUTCNT) = tb1Reader("tb1_JB1133")
                    JBNWK(7, OUTCNT) = tb1Reader("tb1_JB1135")
                    JBNWK(8, OUTCNT) = tb1Reader("tb1_JB1136")
                    ' The same DIV rule as the other quarters applies: 1, 4, 5 and 6 keep JB1137,
                    ' and any other DIV stores 0.
                    JBNWK(9, OUTCNT) = If((tb1Reader("tb1_DIV") = 1 Or tb1Reader("tb1_DIV") = 4 Or tb1Reader("tb1_DIV") = 5 Or tb1Reader("tb1_DIV") = 6), tb1Reader("tb1_JB1137"), 0)
                    JBNWK(10, OUTCNT) = If((tb1Reader("tb1_DIV") = 1 Or tb1Reader("tb1_DIV") = 4), tb1Reader("tb1_JB1138"), 0)
                    JBNWK(11, OUTCNT) = tb1Reader("tb1_JB1139")

                End While
            End If

        Catch ex As Exception
            ' The message starts with JB52FD13, which identifies the second-quarter read.
            Throw New Exception("JB52FD13 " & ex.Message, ex)
        Finally
            If tb1Reader IsNot Nothing Then
                tb1Reader.Dispose()
            End If
        End Try

        JB52FD13 = True
    End Function
    '■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□
    '　過去実績
    '　第３クオーター
    '■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□
    Public Function JB52FD14(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' This reads the JB114x group and tags rows with suffix 14; the rest of the flow matches
        ' the functions above.
        JB52FD14 = False
        Dim tb1Reader As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim dbdate1 As Date
        Dim wk_dbKOTEI As String
        Dim wk_HNO As String
        Dim wk_nenkale As String = ""

        SQLtxt = "Select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ", tb1.TCD As tb1_TCD"
        SQLtxt += ", tb1.HCD As tb1_HCD"
        SQLtxt += ", tb1.JB1141 As tb1_JB1141"
        SQLtxt += ", tb1.JB1142 As tb1_JB1142"
        SQLtxt += ", tb1.JB1143 As tb1_JB1143"
        SQLtxt += ", tb1.JB1145 As tb1_JB1145"
        SQLtxt += ", tb1.JB1146 As tb1_JB1146"
        SQLtxt += ", tb1.DIV As tb1_DIV"
        SQLtxt += ", tb1.JB1147 As tb1_JB1147"
        SQLtxt += ", tb1.JB1148 As tb1_JB1148"
        SQLtxt += ", tb1.JB1149 As tb1_JB1149"

        SQLtxt += " from JB050012 As tb1 "
        SQLtxt += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & "  and   tb1.DIV=" & pDIV

        JB52FD14 = False
        Try
            tb1Reader = dbj.ExecuteSql2(SQLtxt)
            If tb1Reader.HasRows = True Then
                While tb1Reader.Read = True

                    dbdate1 = tb1Reader("tb1_NENDO")
                    wk_dbKOTEI = If(tb1Reader("tb1_HCD") = 0, "0", If(tb1Reader("tb1_HCD") = 999, "9", If(tb1Reader("tb1_HCD") = 888, "8", "0")))

                    ' The key suffix for this group is "14".
                    wk_HNO = Integer.Parse(14).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = tb1Reader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(tb1Reader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(tb1Reader("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = dbdate1.ToString("yyyy") & Val(tb1Reader("tb1_TCD")).ToString("00") & wk_dbKOTEI & wk_HNO
                    JBNWK(4, OUTCNT) = tb1Reader("tb1_JB1141")
                    JBNWK(5, OUTCNT) = tb1Reader("tb1_JB1142")
                    JBNWK(6, OUTCNT) = tb1Reader("tb1_JB1143")
                    JBNWK(7, OUTCNT) = tb1Reader("tb1_JB1145")
                    JBNWK(8, OUTCNT) = tb1Reader("tb1_JB1146")
                    ' DIV values outside 1, 4, 5 and 6 store 0 here, and values outside 1 and 4
                    ' store 0 in slot 10.
                    JBNWK(9, OUTCNT) = If((tb1Reader("tb1_DIV") = 1 Or tb1Reader("tb1_DIV") = 4 Or tb1Reader("tb1_DIV") = 5 Or tb1Reader("tb1_DIV") = 6), tb1Reader("tb1_JB1147"), 0)
                    JBNWK(10, OUTCNT) = If((tb1Reader("tb1_DIV") = 1 Or tb1Reader("tb1_DIV") = 4), tb1Reader("tb1_JB1148"), 0)
                    JBNWK(11, OUTCNT) = tb1Reader("tb1_JB1149")

                End While
            End If

        Catch ex As Exception
            ' The function name JB52FD14 is prefixed to the rethrown message.
            Throw New Exception("JB52FD14 " & ex.Message, ex)
        Finally
            If tb1Reader IsNot Nothing Then
                tb1Reader.Dispose()
            End If
        End Try

        JB52FD14 = True
    End Function
    '■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□
    '　過去実績
    '　第４クオーター
    '■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□■■■□□□
    Public Function JB52FD15(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' This reads the JB115x group with key suffix 15. Calling it after the other three leaves
        ' all four groups' rows in JBNWK in call order.
        JB52FD15 = False
        Dim tb1Reader As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim dbdate1 As Date
        Dim wk_dbKOTEI As String
        Dim wk_HNO As String
        Dim wk_nenkale As String = ""

        SQLtxt = "Select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ", tb1.TCD As tb1_TCD"
        SQLtxt += ", tb1.HCD As tb1_HCD"
        SQLtxt += ", tb1.JB1151 As tb1_JB1151"
        SQLtxt += ", tb1.JB1152 As tb1_JB1152"
        SQLtxt += ", tb1.JB1153 As tb1_JB1153"
        SQLtxt += ", tb1.JB1155 As tb1_JB1155"
        SQLtxt += ", tb1.JB1156 As tb1_JB1156"
        SQLtxt += ", tb1.DIV As tb1_DIV"
        SQLtxt += ", tb1.JB1157 As tb1_JB1157"
        SQLtxt += ", tb1.JB1158 As tb1_JB1158"
        SQLtxt += ", tb1.JB1159 As tb1_JB1159"

        SQLtxt += " from JB050012 As tb1 "
        SQLtxt += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & "  and   tb1.DIV=" & pDIV

        JB52FD15 = False
        Try
            tb1Reader = dbj.ExecuteSql2(SQLtxt)
            If tb1Reader.HasRows = True Then
                While tb1Reader.Read = True

                    dbdate1 = tb1Reader("tb1_NENDO")
                    wk_dbKOTEI = If(tb1Reader("tb1_HCD") = 0, "0", If(tb1Reader("tb1_HCD") = 999, "9", If(tb1Reader("tb1_HCD") = 888, "8", "0")))

                    ' The suffix "15" is the last of the four key suffixes written by these
                    ' functions.
                    wk_HNO = Integer.Parse(15).ToString("00")

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = tb1Reader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(tb1Reader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(tb1Reader("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = dbdate1.ToString("yyyy") & Val(tb1Reader("tb1_TCD")).ToString("00") & wk_dbKOTEI & wk_HNO
                    JBNWK(4, OUTCNT) = tb1Reader("tb1_JB1151")
                    JBNWK(5, OUTCNT) = tb1Reader("tb1_JB1152")
                    JBNWK(6, OUTCNT) = tb1Reader("tb1_JB1153")
                    JBNWK(7, OUTCNT) = tb1Reader("tb1_JB1155")
                    JBNWK(8, OUTCNT) = tb1Reader("tb1_JB1156")
                    ' As in the other quarters, slot 9 takes JB1157 only for DIV 1, 4, 5 or 6.
                    JBNWK(9, OUTCNT) = If((tb1Reader("tb1_DIV") = 1 Or tb1Reader("tb1_DIV") = 4 Or tb1Reader("tb1_DIV") = 5 Or tb1Reader("tb1_DIV") = 6), tb1Reader("tb1_JB1157"), 0)
                    JBNWK(10, OUTCNT) = If((tb1Reader("tb1_DIV") = 1 Or tb1Reader("tb1_DIV") = 4), tb1Reader("tb1_JB1158"), 0)
                    ' The last slot filled is 11, leaving the higher first-dimension slots of
                    ' these rows unset by this function.
                    JBNWK(11, OUTCNT) = tb1Reader("tb1_JB1159")

                End While
            End If

        Catch ex As Exception
            ' Wrapping adds only the name JB52FD15; the original stack trace remains on
            ' InnerException.
            Throw New Exception("JB52FD15 " & ex.Message, ex)
        Finally
            If tb1Reader IsNot Nothing Then
                tb1Reader.Dispose()
            End If
        End Try

        ' The True result does not mean any row was added; compare OUTCNT before and after the
        ' call to learn that.
        JB52FD15 = True
    End Function
End Class
