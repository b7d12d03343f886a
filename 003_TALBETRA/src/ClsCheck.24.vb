' Lists error-candidate rows for the nine entries of one form. One query selects matching
' JISY07031 rows for the current year and prefecture. Each row read is appended as a new column of
' the shared HJERRW array, with OUTCNT advanced as the row counter. For each entry k from 1 to 9,
' the row carries an error code, the entry's own value, an empty slot and a ○/△ mark, each in its
' own fixed band of columns. Option Strict Off is what lets the reader's Object values be compared
' with "" and 0 and stored without explicit casts.
Option Strict Off
Option Explicit On

Imports System.Web
Imports System.Data.Odbc

Partial Public Class ClsCheck
    ''' <summary>
    ''' g選択 chooses the insurer filter: 0 keeps only the insurer number held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ''' keeps every insurer whose SEL in 保険者マスタ is 1. Rows are added after whatever HJERRW and
    ''' OUTCNT already hold, so rows from earlier checks stay in front.
    ''' </summary>
    Public Function J06031ZCHK(ByVal g選択 As Integer) As Boolean

        ' Stays Nothing until the query returns, so the Finally block can tell whether a reader
        ' was opened.
        Dim cn As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        ' Every column gets a tb1_ alias, and the row loop reads each field by that alias name.
        SQLSTR = "SELECT "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TUKI As tb1_TUKI"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ", tb1.J204001 As tb1_J204001"
        SQLSTR = SQLSTR & ", tb1.J204201 As tb1_J204201"
        SQLSTR = SQLSTR & ", tb1.J204701 As tb1_J204701"
        SQLSTR = SQLSTR & ", tb1.J204801 As tb1_J204801"
        SQLSTR = SQLSTR & ", tb1.J204002 As tb1_J204002"
        SQLSTR = SQLSTR & ", tb1.J204202 As tb1_J204202"
        SQLSTR = SQLSTR & ", tb1.J204702 As tb1_J204702"
        SQLSTR = SQLSTR & ", tb1.J204802 As tb1_J204802"
        SQLSTR = SQLSTR & ", tb1.J204003 As tb1_J204003"
        SQLSTR = SQLSTR & ", tb1.J204203 As tb1_J204203"
        SQLSTR = SQLSTR & ", tb1.J204703 As tb1_J204703"
        SQLSTR = SQLSTR & ", tb1.J204803 As tb1_J204803"
        SQLSTR = SQLSTR & ", tb1.J204004 As tb1_J204004"
        SQLSTR = SQLSTR & ", tb1.J204204 As tb1_J204204"
        SQLSTR = SQLSTR & ", tb1.J204704 As tb1_J204704"
        SQLSTR = SQLSTR & ", tb1.J204804 As tb1_J204804"
        SQLSTR = SQLSTR & ", tb1.J204005 As tb1_J204005"
        SQLSTR = SQLSTR & ", tb1.J204205 As tb1_J204205"
        SQLSTR = SQLSTR & ", tb1.J204705 As tb1_J204705"
        SQLSTR = SQLSTR & ", tb1.J204805 As tb1_J204805"
        SQLSTR = SQLSTR & ", tb1.J204006 As tb1_J204006"
        SQLSTR = SQLSTR & ", tb1.J204206 As tb1_J204206"
        SQLSTR = SQLSTR & ", tb1.J204706 As tb1_J204706"
        SQLSTR = SQLSTR & ", tb1.J204806 As tb1_J204806"
        SQLSTR = SQLSTR & ", tb1.J204007 As tb1_J204007"
        SQLSTR = SQLSTR & ", tb1.J204207 As tb1_J204207"
        SQLSTR = SQLSTR & ", tb1.J204707 As tb1_J204707"
        SQLSTR = SQLSTR & ", tb1.J204807 As tb1_J204807"
        SQLSTR = SQLSTR & ", tb1.J204008 As tb1_J204008"
        SQLSTR = SQLSTR & ", tb1.J204208 As tb1_J204208"
        SQLSTR = SQLSTR & ", tb1.J204708 As tb1_J204708"
        SQLSTR = SQLSTR & ", tb1.J204808 As tb1_J204808"
        SQLSTR = SQLSTR & ", tb1.J204009 As tb1_J204009"
        SQLSTR = SQLSTR & ", tb1.J204209 As tb1_J204209"
        SQLSTR = SQLSTR & ", tb1.J204709 As tb1_J204709"
        SQLSTR = SQLSTR & ", tb1.J204809 As tb1_J204809"
        SQLSTR = SQLSTR & " FROM JISY07031 As tb1 "


        ' g選択 is written into the SQL as a literal, so "0=0" or "1=1" switches on one branch of
        ' the OR. AND binds tighter than OR, giving (HCD match and 0 chosen) or (SEL is 1 and 1
        ' chosen). The HCD range 300 to 887 and DIV=02 apply in both cases.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'" &
            " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (" &
            "select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" &
            " AND tb1.HCD between 300 AND 887 AND tb1.DIV=02 "

        ' Never left at False on return: a failure leaves through the rethrow in Catch, and
        ' otherwise the last line sets True.
        J06031ZCHK = False
        Try
            cn = dbj.ExecuteSql2(SQLSTR)
            ' With no matching rows, nothing is appended and OUTCNT is unchanged.
            If cn.HasRows Then
                While cn.Read()
                    '年度
                    Dim NENDO As Date = cn.Item("tb1_NENDO")
                    ' OUTCNT becomes the index of the new row, so with OUTCNT at 4 on entry the
                    ' first matching row lands in column 5.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only resize the last dimension, which is why rows run along the
                    ' second index and the 401 fields along the first.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = cn.Item("tb1_NENDO")
                    ' A null month is stored as "" rather than DBNull.
                    If Not IsDBNull(cn.Item("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = cn.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = cn.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = cn.Item("tb1_HCD")
                    ' Columns 4 and 5 hold the same constants for every row this method appends.
                    HJERRW(4, OUTCNT) = 728
                    HJERRW(5, OUTCNT) = "様式第６－３（その１）（続紙）"

                    ' Entry k (1 to 9) puts its code in column 5+k, its value in 85+k, "" in 165+k
                    ' and the mark in 245+k; for example, J204003 fills columns 8, 88, 168 and
                    ' 248. A non-empty value sets the entry's code, and an empty one leaves the
                    ' code column as "".
                    If cn.Item("tb1_J204001") = "" Then
                        HJERRW(6, OUTCNT) = ""
                    Else
                        HJERRW(6, OUTCNT) = "EJ63110"
                    End If
                    HJERRW(86, OUTCNT) = cn.Item("tb1_J204001")
                    HJERRW(166, OUTCNT) = ""
                    ' ○ when any of the three related counts J2042xx, J2047xx or J2048xx for the
                    ' same entry is nonzero, △ when all three are 0.
                    HJERRW(246, OUTCNT) = If(cn.Item("tb1_J204201") <> 0 Or cn.Item("tb1_J204701") <> 0 Or cn.Item("tb1_J204801") <> 0, "○", "△") '20201207 ADD START
                    If cn.Item("tb1_J204002") = "" Then
                        HJERRW(7, OUTCNT) = ""
                    Else
                        HJERRW(7, OUTCNT) = "EJ63111"
                    End If
                    HJERRW(87, OUTCNT) = cn.Item("tb1_J204002")
                    HJERRW(167, OUTCNT) = ""
                    HJERRW(247, OUTCNT) = If(cn.Item("tb1_J204202") <> 0 Or cn.Item("tb1_J204702") <> 0 Or cn.Item("tb1_J204802") <> 0, "○", "△") '20201207 ADD END
                    If cn.Item("tb1_J204003") = "" Then
                        HJERRW(8, OUTCNT) = ""
                    Else
                        HJERRW(8, OUTCNT) = "EJ63112"
                    End If
                    HJERRW(88, OUTCNT) = cn.Item("tb1_J204003")
                    HJERRW(168, OUTCNT) = ""
                    HJERRW(248, OUTCNT) = If(cn.Item("tb1_J204203") <> 0 Or cn.Item("tb1_J204703") <> 0 Or cn.Item("tb1_J204803") <> 0, "○", "△") '20201207 ADD END
                    If cn.Item("tb1_J204004") = "" Then
                        HJERRW(9, OUTCNT) = ""
                    Else
                        HJERRW(9, OUTCNT) = "EJ63113"
                    End If
                    HJERRW(89, OUTCNT) = cn.Item("tb1_J204004")
                    HJERRW(169, OUTCNT) = ""
                    HJERRW(249, OUTCNT) = If(cn.Item("tb1_J204204") <> 0 Or cn.Item("tb1_J204704") <> 0 Or cn.Item("tb1_J204804") <> 0, "○", "△") '20201207 ADD END
                    If cn.Item("tb1_J204005") = "" Then
                        HJERRW(10, OUTCNT) = ""
                    Else
                        HJERRW(10, OUTCNT) = "EJ63114"
                    End If
                    HJERRW(90, OUTCNT) = cn.Item("tb1_J204005")
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = If(cn.Item("tb1_J204205") <> 0 Or cn.Item("tb1_J204705") <> 0 Or cn.Item("tb1_J204805") <> 0, "○", "△") '20201207 ADD END
                    ' The codes are not consecutive from here on: entries 6 to 9 use EJ63152,
                    ' EJ63153, EJ63163 and EJ63164.
                    If cn.Item("tb1_J204006") = "" Then
                        HJERRW(11, OUTCNT) = ""
                    Else
                        HJERRW(11, OUTCNT) = "EJ63152"
                    End If
                    HJERRW(91, OUTCNT) = cn.Item("tb1_J204006")
                    HJERRW(171, OUTCNT) = ""
                    HJERRW(251, OUTCNT) = If(cn.Item("tb1_J204206") <> 0 Or cn.Item("tb1_J204706") <> 0 Or cn.Item("tb1_J204806") <> 0, "○", "△") '20201207 ADD END
                    If cn.Item("tb1_J204007") = "" Then
                        HJERRW(12, OUTCNT) = ""
                    Else
                        HJERRW(12, OUTCNT) = "EJ63153"
                    End If
                    HJERRW(92, OUTCNT) = cn.Item("tb1_J204007")
                    HJERRW(172, OUTCNT) = ""
                    HJERRW(252, OUTCNT) = If(cn.Item("tb1_J204207") <> 0 Or cn.Item("tb1_J204707") <> 0 Or cn.Item("tb1_J204807") <> 0, "○", "△") '20201207 ADD END
                    If cn.Item("tb1_J204008") = "" Then
                        HJERRW(13, OUTCNT) = ""
                    Else
                        HJERRW(13, OUTCNT) = "EJ63163"
                    End If
                    HJERRW(93, OUTCNT) = cn.Item("tb1_J204008")
                    HJERRW(173, OUTCNT) = ""
                    HJERRW(253, OUTCNT) = If(cn.Item("tb1_J204208") <> 0 Or cn.Item("tb1_J204708") <> 0 Or cn.Item("tb1_J204808") <> 0, "○", "△") '20201207 ADD END
                    If cn.Item("tb1_J204009") = "" Then
                        HJERRW(14, OUTCNT) = ""
                    Else
                        HJERRW(14, OUTCNT) = "EJ63164"
                    End If
                    HJERRW(94, OUTCNT) = cn.Item("tb1_J204009")
                    HJERRW(174, OUTCNT) = ""
                    HJERRW(254, OUTCNT) = If(cn.Item("tb1_J204209") <> 0 Or cn.Item("tb1_J204709") <> 0 Or cn.Item("tb1_J204809") <> 0, "○", "△") '20201207 ADD END
                End While
            End If
            ' Clearing cn after disposal keeps the Finally block from disposing it a second time;
            ' on an exception, Finally is the only place it is disposed.
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so the caller can see which check failed.
            Throw New Exception("J06031ZCHK " & ex.Message, ex)
        Finally
            If cn IsNot Nothing Then
                cn.Dispose()
            End If
        End Try

        ' Reached only when the query and all row reads succeeded.
        J06031ZCHK = True

    End Function
End Class
