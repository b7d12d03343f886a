' Three routines cross-check amount columns of table JISY07012 for the year in gﾈﾝﾄﾞ and the code
' in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each routine is limited to one DIV value and appends one result column per
' matching row to the shared two-dimensional array HJERRW. Each builds a SQL string from those
' globals and the g選択 flag, reads it through dbj.ExecuteSql2, and for every row advances the
' shared counter OUTCNT before filling fixed slots. The slots hold keys, a form label, check
' codes, the compared values and a ○/× verdict. Because OUTCNT and HJERRW persist between calls,
' successive routines add their columns in call order instead of replacing earlier ones.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math


Partial Public Class ClsCheck

    ''' <summary>
    ''' Handles the DIV=06 rows. It runs three checks, each comparing J5x91 with the sum of J1x91
    ''' through J4x91, for x = 1, 4 and 7.
    ''' </summary>
    Public Function J060112CHK(ByVal g選択 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim wNendo As Date
        Dim sqlcom As String = ""

        ' Selects the key columns plus three groups of five amounts, aliased with a tb1_ prefix so
        ' the reader can address them by name below.
        sqlcom = "SELECT "
        sqlcom &= " tb1.NENDO As tb1_NENDO"
        sqlcom &= ", tb1.TUKI As tb1_TUKI"
        sqlcom &= ", tb1.TCD As tb1_TCD"
        sqlcom &= ", tb1.HCD As tb1_HCD"
        sqlcom &= ", tb1.J5191 As tb1_J5191"
        sqlcom &= ", tb1.J1191 As tb1_J1191"
        sqlcom &= ", tb1.J2191 As tb1_J2191"
        sqlcom &= ", tb1.J3191 As tb1_J3191"
        sqlcom &= ", tb1.J4191 As tb1_J4191"
        sqlcom &= ", tb1.J5491 As tb1_J5491"
        sqlcom &= ", tb1.J1491 As tb1_J1491"
        sqlcom &= ", tb1.J2491 As tb1_J2491"
        sqlcom &= ", tb1.J3491 As tb1_J3491"
        sqlcom &= ", tb1.J4491 As tb1_J4491"
        sqlcom &= ", tb1.J5791 As tb1_J5791"
        sqlcom &= ", tb1.J1791 As tb1_J1791"
        sqlcom &= ", tb1.J2791 As tb1_J2791"
        sqlcom &= ", tb1.J3791 As tb1_J3791"
        sqlcom &= ", tb1.J4791 As tb1_J4791"
        sqlcom &= " FROM JISY07012 As tb1 "
        ' AND binds tighter than OR, so this reads as (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND sel=0) OR (master
        ' SEL = 1 AND sel=1). g選択 is pasted in as a literal: with g選択=1 the text becomes "1=0 OR
        ' ... =1 AND 1=1", which selects every HCD flagged in 保険者マスタ. Any other value of g選択
        ' matches no rows. HCD must also lie in 300–887.
        sqlcom &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=06 "
        ' Stays False only until execution reaches the SKIP label. A failure leaves by the rethrow
        ' instead, so callers see either True or an exception.
        J060112CHK = False
        Try
            myReader = dbj.ExecuteSql2(sqlcom)
            ' With no matching rows, nothing is appended and OUTCNT is unchanged, but the function
            ' still returns True.
            If myReader.HasRows = True Then
                Do While myReader.Read
                    wNendo = myReader("tb1_NENDO")

                    ' The counter is advanced before writing, so this routine fills columns from
                    ' the incoming OUTCNT + 1 upward. Column 0 is never written here.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only resize the last dimension. The slot dimension stays fixed
                    ' at 0–400 while the row dimension grows by one per record.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = myReader("tb1_NENDO")
                    ' A null month is stored as an empty string, so the slot is never left holding
                    ' DBNull.
                    If Not IsDBNull(myReader("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = myReader("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If

                    HJERRW(2, OUTCNT) = myReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = myReader("tb1_HCD")
                    ' Slots 4 and 5 identify which form the column came from. The sibling routines
                    ' write 712 and 713 here, each with its own label.
                    HJERRW(4, OUTCNT) = 711
                    HJERRW(5, OUTCNT) = "様式第６－１（その１－２）"
                    HJERRW(6, OUTCNT) = "EJ61111"
                    ' Each check i occupies four slots spaced 80 apart: the code at 6+i, the
                    ' single value at 86+i, the summed parts at 166+i and the verdict at 246+i.
                    ' "#,0" adds thousands separators, so 1234567 becomes "1,234,567".
                    HJERRW(86, OUTCNT) = Val(myReader("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(myReader("tb1_J1191") + myReader("tb1_J2191") + myReader("tb1_J3191") + myReader("tb1_J4191") + 0).ToString("#,0")
                    ' Example: with J5191=10 and J1191..J4191 = 3, 2, 4, 1, the sum is 10, so the
                    ' verdict is ○. A sum of 9 would give ×.
                    HJERRW(246, OUTCNT) = If(myReader("tb1_J5191") + 0 = myReader("tb1_J1191") + myReader("tb1_J2191") + myReader("tb1_J3191") + myReader("tb1_J4191") + 0, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ61112"
                    HJERRW(87, OUTCNT) = Val(myReader("tb1_J5491") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(myReader("tb1_J1491") + myReader("tb1_J2491") + myReader("tb1_J3491") + myReader("tb1_J4491") + 0).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(myReader("tb1_J5491") + 0 = myReader("tb1_J1491") + myReader("tb1_J2491") + myReader("tb1_J3491") + myReader("tb1_J4491") + 0, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ61113"
                    HJERRW(88, OUTCNT) = Val(myReader("tb1_J5791") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(myReader("tb1_J1791") + myReader("tb1_J2791") + myReader("tb1_J3791") + myReader("tb1_J4791") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(myReader("tb1_J5791") + 0 = myReader("tb1_J1791") + myReader("tb1_J2791") + myReader("tb1_J3791") + myReader("tb1_J4791") + 0, "○", "×")

                Loop
            End If
            ' Clearing the variable after disposing keeps the Finally block from disposing it a
            ' second time. The GoTo leaves the Try, and Finally still runs first.
            myReader.Dispose()
            myReader = Nothing
            GoTo SKIP

        Catch ex As Exception
            ' Prefixes the message with the routine's name and keeps the original exception as the
            ' inner exception, so the failing check can be identified upstream.
            Throw New Exception("J060112CHK " & ex.Message, ex)
        Finally
            If (myReader) IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
SKIP:

        ' Reached after every successful pass, including one that found no rows.
        J060112CHK = True
    End Function

    ''' <summary>
    ''' Same query, slot layout and three checks as J060112CHK, but for DIV=09 rows, tagged 712 and
    ''' "その１－３".
    ''' </summary>
    Public Function J060113CHK(ByVal g選択 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim wNendo As Date
        Dim sqlcom As String = ""

        sqlcom = "SELECT "
        sqlcom &= " tb1.NENDO As tb1_NENDO"
        sqlcom &= ", tb1.TUKI As tb1_TUKI"
        sqlcom &= ", tb1.TCD As tb1_TCD"
        sqlcom &= ", tb1.HCD As tb1_HCD"
        sqlcom &= ", tb1.J5191 As tb1_J5191"
        sqlcom &= ", tb1.J1191 As tb1_J1191"
        sqlcom &= ", tb1.J2191 As tb1_J2191"
        sqlcom &= ", tb1.J3191 As tb1_J3191"
        sqlcom &= ", tb1.J4191 As tb1_J4191"
        sqlcom &= ", tb1.J5491 As tb1_J5491"
        sqlcom &= ", tb1.J1491 As tb1_J1491"
        sqlcom &= ", tb1.J2491 As tb1_J2491"
        sqlcom &= ", tb1.J3491 As tb1_J3491"
        sqlcom &= ", tb1.J4491 As tb1_J4491"
        sqlcom &= ", tb1.J5791 As tb1_J5791"
        sqlcom &= ", tb1.J1791 As tb1_J1791"
        sqlcom &= ", tb1.J2791 As tb1_J2791"
        sqlcom &= ", tb1.J3791 As tb1_J3791"
        sqlcom &= ", tb1.J4791 As tb1_J4791"
        sqlcom &= " FROM JISY07012 As tb1 "
        ' Differs from the previous query only in DIV=09.
        sqlcom &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=09 "
        J060113CHK = False
        Try
            myReader = dbj.ExecuteSql2(sqlcom)
            If myReader.HasRows = True Then
                Do While myReader.Read
                    wNendo = myReader("tb1_NENDO")

                    OUTCNT = OUTCNT + 1
                    ' Rows from this call land after any columns left by earlier calls, because
                    ' OUTCNT is not reset here.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = myReader("tb1_NENDO")
                    If Not IsDBNull(myReader("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = myReader("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If

                    HJERRW(2, OUTCNT) = myReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = myReader("tb1_HCD")
                    ' 712 marks these columns as coming from the DIV=09 pass.
                    HJERRW(4, OUTCNT) = 712
                    HJERRW(5, OUTCNT) = "様式第６－１（その１－３）"
                    HJERRW(6, OUTCNT) = "EJ61111"
                    HJERRW(86, OUTCNT) = Val(myReader("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(myReader("tb1_J1191") + myReader("tb1_J2191") + myReader("tb1_J3191") + myReader("tb1_J4191") + 0).ToString("#,0")
                    HJERRW(246, OUTCNT) = If(myReader("tb1_J5191") + 0 = myReader("tb1_J1191") + myReader("tb1_J2191") + myReader("tb1_J3191") + myReader("tb1_J4191") + 0, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ61112"
                    HJERRW(87, OUTCNT) = Val(myReader("tb1_J5491") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(myReader("tb1_J1491") + myReader("tb1_J2491") + myReader("tb1_J3491") + myReader("tb1_J4491") + 0).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(myReader("tb1_J5491") + 0 = myReader("tb1_J1491") + myReader("tb1_J2491") + myReader("tb1_J3491") + myReader("tb1_J4491") + 0, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ61113"
                    HJERRW(88, OUTCNT) = Val(myReader("tb1_J5791") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(myReader("tb1_J1791") + myReader("tb1_J2791") + myReader("tb1_J3791") + myReader("tb1_J4791") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(myReader("tb1_J5791") + 0 = myReader("tb1_J1791") + myReader("tb1_J2791") + myReader("tb1_J3791") + myReader("tb1_J4791") + 0, "○", "×")

                Loop
            End If
            myReader.Dispose()
            myReader = Nothing
            ' Same exit path as above: dispose, clear, then jump past the Try so the function
            ' returns True.
            GoTo SKIP

        Catch ex As Exception
            Throw New Exception("J060113CHK " & ex.Message, ex)
        Finally
            If (myReader) IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
SKIP:

        J060113CHK = True
    End Function

    ''' <summary>
    ''' Handles DIV=12 rows, tagged 713. It still selects all fifteen amounts but runs only the
    ''' first check (J5191 against J1191..J4191). Slots 7, 8, 87, 88, 167, 168, 247 and 248 are not
    ''' written for its columns.
    ''' </summary>
    Public Function J060114CHK(ByVal g選択 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim wNendo As Date
        Dim sqlcom As String = ""

        sqlcom = "SELECT "
        sqlcom &= " tb1.NENDO As tb1_NENDO"
        sqlcom &= ", tb1.TUKI As tb1_TUKI"
        sqlcom &= ", tb1.TCD As tb1_TCD"
        sqlcom &= ", tb1.HCD As tb1_HCD"
        sqlcom &= ", tb1.J5191 As tb1_J5191"
        sqlcom &= ", tb1.J1191 As tb1_J1191"
        sqlcom &= ", tb1.J2191 As tb1_J2191"
        sqlcom &= ", tb1.J3191 As tb1_J3191"
        sqlcom &= ", tb1.J4191 As tb1_J4191"
        sqlcom &= ", tb1.J5491 As tb1_J5491"
        sqlcom &= ", tb1.J1491 As tb1_J1491"
        sqlcom &= ", tb1.J2491 As tb1_J2491"
        sqlcom &= ", tb1.J3491 As tb1_J3491"
        sqlcom &= ", tb1.J4491 As tb1_J4491"
        sqlcom &= ", tb1.J5791 As tb1_J5791"
        sqlcom &= ", tb1.J1791 As tb1_J1791"
        sqlcom &= ", tb1.J2791 As tb1_J2791"
        sqlcom &= ", tb1.J3791 As tb1_J3791"
        sqlcom &= ", tb1.J4791 As tb1_J4791"
        sqlcom &= " FROM JISY07012 As tb1 "
        ' Differs from the earlier queries only in DIV=12.
        sqlcom &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=12 "
        J060114CHK = False
        Try
            myReader = dbj.ExecuteSql2(sqlcom)
            If myReader.HasRows = True Then
                Do While myReader.Read
                    wNendo = myReader("tb1_NENDO")

                    OUTCNT = OUTCNT + 1
                    ' Grows HJERRW exactly as the other routines do, so the slot layout stays
                    ' consistent across all three.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = myReader("tb1_NENDO")
                    If Not IsDBNull(myReader("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = myReader("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If

                    HJERRW(2, OUTCNT) = myReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = myReader("tb1_HCD")
                    HJERRW(4, OUTCNT) = 713
                    HJERRW(5, OUTCNT) = "様式第６－１（その１－４）"
                    HJERRW(6, OUTCNT) = "EJ61111"
                    HJERRW(86, OUTCNT) = Val(myReader("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(myReader("tb1_J1191") + myReader("tb1_J2191") + myReader("tb1_J3191") + myReader("tb1_J4191") + 0).ToString("#,0")
                    ' The single verdict for this form. Slot 246 is compared in the same way as in
                    ' the DIV=06 and DIV=09 passes.
                    HJERRW(246, OUTCNT) = If(myReader("tb1_J5191") + 0 = myReader("tb1_J1191") + myReader("tb1_J2191") + myReader("tb1_J3191") + myReader("tb1_J4191") + 0, "○", "×")
                Loop
            End If
            myReader.Dispose()
            myReader = Nothing
            GoTo SKIP

        Catch ex As Exception
            ' The message prefix names this routine, distinguishing its failures from those of the
            ' two siblings.
            Throw New Exception("J060114CHK " & ex.Message, ex)
        Finally
            If (myReader) IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
SKIP:

        ' Like the siblings, returns True whenever the loop completes without an exception.
        J060114CHK = True
    End Function

End Class
