' Runs two range checks against the GETUC04 and GETUC05 tables for the month in gﾈﾝｹﾞﾂ and the
' prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and writes one result row per fetched record. Both methods add
' rows to the GETUERRW array through the OUTCNT counter they share, so results from successive
' calls pile up in call order rather than overwriting each other. Each row has the same layout:
' slots 0 to 5 hold the header, a check code sits at slot n, the compared value at n+84, the limit
' or counterpart at n+168, and the pass mark at n+252. A row gets ○ when its condition holds and △
' otherwise; a failed condition is recorded, not raised.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck


    '***** 2022/09/08_12,予算補正対応 add str
    Public Function CHKGC34_3(ByVal g選択 As Integer) As Boolean
        Dim RS4j As OdbcDataReader = Nothing
        Dim SQLSTRG As String = ""
        SQLSTRG = "SELECT "
        SQLSTRG = SQLSTRG & " tb1.NENDO As tb1_NENDO"
        SQLSTRG = SQLSTRG & ", tb1.TUKI As tb1_TUKI"
        SQLSTRG = SQLSTRG & ", tb1.TCD As tb1_TCD"
        SQLSTRG = SQLSTRG & ", tb1.HCD As tb1_HCD"
        SQLSTRG = SQLSTRG & ", tb1.G0C486 As tb1_G0C486"
        SQLSTRG = SQLSTRG & ", tb1.G0C487 As tb1_G0C487"
        SQLSTRG = SQLSTRG & ", tb1.G0C489 As tb1_G0C489"
        SQLSTRG = SQLSTRG & ", tb1.G0C490 As tb1_G0C490"
        SQLSTRG = SQLSTRG & ", tb1.G0C492 As tb1_G0C492"
        SQLSTRG = SQLSTRG & ", tb1.G0C493 As tb1_G0C493"
        SQLSTRG = SQLSTRG & ", tb1.G0C504 As tb1_G0C504"
        SQLSTRG = SQLSTRG & ", tb1.G0C505 As tb1_G0C505"
        SQLSTRG = SQLSTRG & ", tb1.G0C501 As tb1_G0C501"
        SQLSTRG = SQLSTRG & ", tb1.G0C498 As tb1_G0C498"
        SQLSTRG = SQLSTRG & " FROM GETUC04 As tb1 "

        ' g選択 is pasted into the SQL as a number literal. With 0, only the row whose HCD equals
        ' gﾎｹﾝｼｬﾊﾞﾝｼｬﾊﾞﾝｺﾞｳ matches; with 1, every HCD whose 保険者マスタ row has SEL=1 matches. With
        ' any other value both branches are false, so no rows come back and the method still
        ' returns True.
        SQLSTRG = SQLSTRG & " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        ' Set before the work starts, but any exception is rethrown below, so the caller sees
        ' either True or an exception.
        CHKGC34_3 = False
        Try
            RS4j = dbj.ExecuteSql2(SQLSTRG)
            ' An empty result skips the loop entirely, and OUTCNT and GETUERRW stay as they were.
            If RS4j.HasRows Then
                While RS4j.Read
                    Dim gCS_年度 As Date = RS4j.Item("tb1_NENDO") '年度
                    Dim I486 As Decimal
                    ' A zero divisor gives a ratio of 0 instead of dividing. Otherwise the
                    ' quotient is truncated toward zero. For example, G0C487=95 and G0C486=3 give
                    ' 31.67, which becomes 31.
                    If Val(RS4j.Item("tb1_G0C486")) = 0 Then
                        I486 = 0
                    Else
                        I486 = Math.Truncate(Decimal.Parse(Val(RS4j.Item("tb1_G0C487")) / Val(RS4j.Item("tb1_G0C486"))))
                    End If
                    Dim I489 As Decimal
                    If Val(RS4j.Item("tb1_G0C489")) = 0 Then
                        I489 = 0
                    Else
                        I489 = Math.Truncate(Decimal.Parse(Val(RS4j.Item("tb1_G0C490")) / Val(RS4j.Item("tb1_G0C489"))))
                    End If
                    Dim I492 As Decimal
                    If Val(RS4j.Item("tb1_G0C492")) = 0 Then
                        I492 = 0
                    Else
                        I492 = Math.Truncate(Decimal.Parse(Val(RS4j.Item("tb1_G0C493")) / Val(RS4j.Item("tb1_G0C492"))))
                    End If
                    Dim I504 As Decimal
                    If Val(RS4j.Item("tb1_G0C504")) = 0 Then
                        I504 = 0
                    Else
                        I504 = Math.Truncate(Decimal.Parse(Val(RS4j.Item("tb1_G0C505")) / Val(RS4j.Item("tb1_G0C504"))))
                    End If
                    ' OUTCNT is incremented before use, so row 0 of the array's second dimension
                    ' is never filled here and the first result lands at index OUTCNT+1.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only grow the last dimension, so the first dimension stays
                    ' fixed at 400 and each new record widens the array by one column without
                    ' losing earlier rows.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' NENDO must parse as a date here. TUKI may be DBNull and is then written as
                    ' an empty string.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(RS4j.Item("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(RS4j.Item("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(RS4j.Item("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = RS4j.Item("tb1_TCD")
                    GETUERRW(3, OUTCNT) = RS4j.Item("tb1_HCD")
                    ' Slots 4 and 5 hold a fixed number and a form title that are the same for
                    ' every row from both methods.
                    GETUERRW(4, OUTCNT) = 33
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（３）"
                    GETUERRW(6, OUTCNT) = "EGC3016"
                    ' Slot pattern for this check: code at 6, computed ratio at 90 (6+84), limit
                    ' 31 at 174 (6+168) and mark at 258 (6+252). A ratio of exactly 31 still
                    ' passes, because the test is <=.
                    GETUERRW(90, OUTCNT) = I486.ToString("#,0")
                    GETUERRW(174, OUTCNT) = 31.ToString("#,0")
                    If I486 <= 31 Then
                        GETUERRW(258, OUTCNT) = "○"
                    Else
                        GETUERRW(258, OUTCNT) = "△"
                    End If
                    GETUERRW(7, OUTCNT) = "EGC3017"
                    ' Same layout for code slot 7 with a limit of 10. For example, G0C490=55 and
                    ' G0C489=5 give 11, which is marked △.
                    GETUERRW(91, OUTCNT) = I489.ToString("#,0")
                    GETUERRW(175, OUTCNT) = 10.ToString("#,0")
                    If I489 <= 10 Then
                        GETUERRW(259, OUTCNT) = "○"
                    Else
                        GETUERRW(259, OUTCNT) = "△"
                    End If
                    GETUERRW(8, OUTCNT) = "EGC3018"
                    GETUERRW(92, OUTCNT) = I492.ToString("#,0")
                    GETUERRW(176, OUTCNT) = 10.ToString("#,0")
                    If I492 <= 10 Then
                        GETUERRW(260, OUTCNT) = "○"
                    Else
                        GETUERRW(260, OUTCNT) = "△"
                    End If
                    GETUERRW(9, OUTCNT) = "EGC3020"
                    GETUERRW(93, OUTCNT) = I504.ToString("#,0")
                    GETUERRW(177, OUTCNT) = 31.ToString("#,0")
                    If I504 <= 31 Then
                        GETUERRW(261, OUTCNT) = "○"
                    Else
                        GETUERRW(261, OUTCNT) = "△"
                    End If
                    GETUERRW(10, OUTCNT) = "EGC3039"
                    ' These pairwise checks show both values run through Val, but the test itself
                    ' compares the raw column values. The mark depends on the column types, not on
                    ' the formatted text.
                    GETUERRW(94, OUTCNT) = Val(RS4j.Item("tb1_G0C486")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(RS4j.Item("tb1_G0C487")).ToString("#,0")
                    If RS4j.Item("tb1_G0C486") <= RS4j.Item("tb1_G0C487") Then
                        GETUERRW(262, OUTCNT) = "○"
                    Else
                        GETUERRW(262, OUTCNT) = "△"
                    End If
                    GETUERRW(11, OUTCNT) = "EGC3040"
                    GETUERRW(95, OUTCNT) = Val(RS4j.Item("tb1_G0C489")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(RS4j.Item("tb1_G0C490")).ToString("#,0")
                    If RS4j.Item("tb1_G0C489") <= RS4j.Item("tb1_G0C490") Then
                        GETUERRW(263, OUTCNT) = "○"
                    Else
                        GETUERRW(263, OUTCNT) = "△"
                    End If
                    GETUERRW(12, OUTCNT) = "EGC3041"
                    GETUERRW(96, OUTCNT) = Val(RS4j.Item("tb1_G0C492")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(RS4j.Item("tb1_G0C493")).ToString("#,0")
                    If RS4j.Item("tb1_G0C492") <= RS4j.Item("tb1_G0C493") Then
                        GETUERRW(264, OUTCNT) = "○"
                    Else
                        GETUERRW(264, OUTCNT) = "△"
                    End If

                    ' From here on the direction flips: the check passes when G0C486 is at least
                    ' G0C501, and below that G0C489 must be at least G0C498.
                    GETUERRW(13, OUTCNT) = "EGC3060"
                    GETUERRW(97, OUTCNT) = Val(RS4j.Item("tb1_G0C486")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(RS4j.Item("tb1_G0C501")).ToString("#,0")
                    If RS4j.Item("tb1_G0C486") >= RS4j.Item("tb1_G0C501") Then
                        GETUERRW(265, OUTCNT) = "○"
                    Else
                        GETUERRW(265, OUTCNT) = "△"
                    End If
                    GETUERRW(14, OUTCNT) = "EGC3061"
                    GETUERRW(98, OUTCNT) = Val(RS4j.Item("tb1_G0C489")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(RS4j.Item("tb1_G0C498")).ToString("#,0")
                    If RS4j.Item("tb1_G0C489") >= RS4j.Item("tb1_G0C498") Then
                        GETUERRW(266, OUTCNT) = "○"
                    Else
                        GETUERRW(266, OUTCNT) = "△"
                    End If
                End While
            End If
            ' On the normal path the reader is disposed and set to Nothing, so the Finally block
            ' does not dispose it a second time.
            RS4j.Dispose()
            RS4j = Nothing
        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception, so the caller can tell which check failed.
            Throw New Exception("CHKGC34_3 " & ex.Message, ex)
        Finally
            ' This handles a failure part-way through reading, when the reader is still open and
            ' has not been set to Nothing.
            If Not IsNothing(RS4j) Then
                RS4j.Dispose()
            End If
        End Try
        CHKGC34_3 = True
    End Function

    ''' <summary>
    ''' Works the same way as CHKGC34_3 but against GETUC05. It adds date-gated codes and five
    ''' truncated ratios, and it uses the same OUTCNT and GETUERRW row layout.
    ''' </summary>
    Public Function CHKGC35_3(ByVal g選択 As Integer) As Boolean
        Dim RS4j As OdbcDataReader = Nothing
        Dim SQLSTRG As String = ""
        SQLSTRG = "SELECT "
        SQLSTRG = SQLSTRG & " tb1.NENDO As tb1_NENDO"
        SQLSTRG = SQLSTRG & ", tb1.TUKI As tb1_TUKI"
        SQLSTRG = SQLSTRG & ", tb1.TCD As tb1_TCD"
        SQLSTRG = SQLSTRG & ", tb1.HCD As tb1_HCD"
        SQLSTRG = SQLSTRG & ", tb1.G0C603 As tb1_G0C603"
        SQLSTRG = SQLSTRG & ", tb1.G0C604 As tb1_G0C604"
        SQLSTRG = SQLSTRG & ", tb1.G0C606 As tb1_G0C606"
        SQLSTRG = SQLSTRG & ", tb1.G0C607 As tb1_G0C607"
        SQLSTRG = SQLSTRG & ", tb1.G0C609 As tb1_G0C609"
        SQLSTRG = SQLSTRG & ", tb1.G0C610 As tb1_G0C610"
        SQLSTRG = SQLSTRG & ", tb1.G0C618 As tb1_G0C618"
        SQLSTRG = SQLSTRG & ", tb1.G0C619 As tb1_G0C619"
        SQLSTRG = SQLSTRG & ", tb1.G0C621 As tb1_G0C621"
        SQLSTRG = SQLSTRG & ", tb1.G0C622 As tb1_G0C622"
        SQLSTRG = SQLSTRG & ", tb1.G0C615 As tb1_G0C615"
        SQLSTRG = SQLSTRG & " FROM GETUC05 As tb1 "

        ' Same filter as CHKGC34_3: 0 selects the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 selects every HCD
        ' flagged SEL=1 in 保険者マスタ, and any other value returns no rows.
        SQLSTRG = SQLSTRG & " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        CHKGC35_3 = False
        Try
            RS4j = dbj.ExecuteSql2(SQLSTRG)
            If RS4j.HasRows Then
                While RS4j.Read
                    Dim gCS_年度 As Date = RS4j.Item("tb1_NENDO") '年度
                    Dim I603 As Decimal
                    ' Each ratio divides the second column of its pair by the first and is 0 when
                    ' the first is 0. For example, G0C604=62 and G0C603=2 give I603=31, which
                    ' passes the limit of 31.
                    If Val(RS4j.Item("tb1_G0C603")) = 0 Then
                        I603 = 0
                    Else
                        I603 = Math.Truncate(Decimal.Parse(Val(RS4j.Item("tb1_G0C604")) / Val(RS4j.Item("tb1_G0C603"))))
                    End If
                    Dim I606 As Decimal
                    If Val(RS4j.Item("tb1_G0C606")) = 0 Then
                        I606 = 0
                    Else
                        I606 = Math.Truncate(Decimal.Parse(Val(RS4j.Item("tb1_G0C607")) / Val(RS4j.Item("tb1_G0C606"))))
                    End If
                    Dim I609 As Decimal
                    If Val(RS4j.Item("tb1_G0C609")) = 0 Then
                        I609 = 0
                    Else
                        I609 = Math.Truncate(Decimal.Parse(Val(RS4j.Item("tb1_G0C610")) / Val(RS4j.Item("tb1_G0C609"))))
                    End If
                    Dim I619 As Decimal
                    If Val(RS4j.Item("tb1_G0C618")) = 0 Then
                        I619 = 0
                    Else
                        I619 = Math.Truncate(Decimal.Parse(Val(RS4j.Item("tb1_G0C619")) / Val(RS4j.Item("tb1_G0C618"))))
                    End If
                    Dim I621 As Decimal
                    If Val(RS4j.Item("tb1_G0C621")) = 0 Then
                        I621 = 0
                    Else
                        I621 = Math.Truncate(Decimal.Parse(Val(RS4j.Item("tb1_G0C622")) / Val(RS4j.Item("tb1_G0C621"))))
                    End If
                    ' A new result row is added before any field is written, just as in CHKGC34_3.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    GETUERRW(0, OUTCNT) = DateTime.Parse(RS4j.Item("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(RS4j.Item("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(RS4j.Item("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = RS4j.Item("tb1_TCD")
                    GETUERRW(3, OUTCNT) = RS4j.Item("tb1_HCD")
                    GETUERRW(4, OUTCNT) = 33
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（３）"
                    ' For months earlier than this literal, the code slot is left blank, but the
                    ' value, counterpart and mark slots are still filled. Slots 7 and 8 below
                    ' follow the same rule.
                    If RS4j.Item("tb1_TUKI") >= "2008/07/01" Then
                        GETUERRW(6, OUTCNT) = "EGC3042"
                    Else
                        GETUERRW(6, OUTCNT) = ""
                    End If
                    GETUERRW(90, OUTCNT) = Val(RS4j.Item("tb1_G0C603")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(RS4j.Item("tb1_G0C604")).ToString("#,0")
                    ' Passes when the first column of the pair does not exceed the second, using
                    ' the raw column values.
                    If RS4j.Item("tb1_G0C603") <= RS4j.Item("tb1_G0C604") Then
                        GETUERRW(258, OUTCNT) = "○"
                    Else
                        GETUERRW(258, OUTCNT) = "△"
                    End If
                    If RS4j.Item("tb1_TUKI") >= "2008/07/01" Then
                        GETUERRW(7, OUTCNT) = "EGC3043"
                    Else
                        GETUERRW(7, OUTCNT) = ""
                    End If
                    GETUERRW(91, OUTCNT) = Val(RS4j.Item("tb1_G0C606")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(RS4j.Item("tb1_G0C607")).ToString("#,0")
                    If RS4j.Item("tb1_G0C606") <= RS4j.Item("tb1_G0C607") Then
                        GETUERRW(259, OUTCNT) = "○"
                    Else
                        GETUERRW(259, OUTCNT) = "△"
                    End If
                    If RS4j.Item("tb1_TUKI") >= "2008/07/01" Then
                        GETUERRW(8, OUTCNT) = "EGC3044"
                    Else
                        GETUERRW(8, OUTCNT) = ""
                    End If
                    GETUERRW(92, OUTCNT) = Val(RS4j.Item("tb1_G0C609")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(RS4j.Item("tb1_G0C610")).ToString("#,0")
                    If RS4j.Item("tb1_G0C609") <= RS4j.Item("tb1_G0C610") Then
                        GETUERRW(260, OUTCNT) = "○"
                    Else
                        GETUERRW(260, OUTCNT) = "△"
                    End If
                    ' From slot 9 onward the codes are written regardless of TUKI. The limits go
                    ' in as literal strings, not as formatted numbers.
                    GETUERRW(9, OUTCNT) = "EGC3045"
                    GETUERRW(93, OUTCNT) = I603.ToString("#,0")
                    GETUERRW(177, OUTCNT) = "31"
                    If I603 <= 31 Then
                        GETUERRW(261, OUTCNT) = "○"
                    Else
                        GETUERRW(261, OUTCNT) = "△"
                    End If
                    GETUERRW(10, OUTCNT) = "EGC3046"
                    GETUERRW(94, OUTCNT) = I606.ToString("#,0")
                    GETUERRW(178, OUTCNT) = "10"
                    If I606 <= 10 Then
                        GETUERRW(262, OUTCNT) = "○"
                    Else
                        GETUERRW(262, OUTCNT) = "△"
                    End If
                    GETUERRW(11, OUTCNT) = "EGC3047"
                    GETUERRW(95, OUTCNT) = I609.ToString("#,0")
                    GETUERRW(179, OUTCNT) = "10"
                    If I609 <= 10 Then
                        GETUERRW(263, OUTCNT) = "○"
                    Else
                        GETUERRW(263, OUTCNT) = "△"
                    End If
                    ' Code slot 13 uses I621 against 31 with a <= test, so a ratio of 31 passes.
                    GETUERRW(13, OUTCNT) = "EGC3049"
                    GETUERRW(97, OUTCNT) = I621.ToString("#,0")
                    GETUERRW(181, OUTCNT) = "31"
                    If I621 <= 31 Then
                        GETUERRW(265, OUTCNT) = "○"
                    Else
                        GETUERRW(265, OUTCNT) = "△"
                    End If

                    ' Slots 14 and 15 reverse the test: G0C603 must be at least G0C618, and G0C606
                    ' must be at least G0C615, for a ○.
                    GETUERRW(14, OUTCNT) = "EGC3054"
                    GETUERRW(98, OUTCNT) = Val(RS4j.Item("tb1_G0C603")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(RS4j.Item("tb1_G0C618")).ToString("#,0")
                    If RS4j.Item("tb1_G0C603") >= RS4j.Item("tb1_G0C618") Then
                        GETUERRW(266, OUTCNT) = "○"
                    Else
                        GETUERRW(266, OUTCNT) = "△"
                    End If
                    GETUERRW(15, OUTCNT) = "EGC3055"
                    GETUERRW(99, OUTCNT) = Val(RS4j.Item("tb1_G0C606")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(RS4j.Item("tb1_G0C615")).ToString("#,0")
                    If RS4j.Item("tb1_G0C606") >= RS4j.Item("tb1_G0C615") Then
                        GETUERRW(267, OUTCNT) = "○"
                    Else
                        GETUERRW(267, OUTCNT) = "△"
                    End If
                End While
            End If
            ' Disposed and set to Nothing on success, so the Finally block only acts when an
            ' exception left the reader open.
            RS4j.Dispose()
            RS4j = Nothing
        Catch ex As Exception
            ' The method name is put in front of the message and the inner exception is kept, as
            ' in CHKGC34_3.
            Throw New Exception("CHKGC35_3 " & ex.Message, ex)
        Finally
            If Not IsNothing(RS4j) Then
                RS4j.Dispose()
            End If
        End Try
        ' Reached only when every record was processed without an exception.
        CHKGC35_3 = True
    End Function

End Class
'***** 2022/09/08_12,予算補正対応 add end
