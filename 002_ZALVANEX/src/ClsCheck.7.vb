' Runs a set of consistency checks on monthly figures read from GETUB0 joined with GETUB02, and
' records the outcome of each check in a shared result grid. GB0CHK91 takes its filter from gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must be set before the call. It queries through
' dbj and appends one column of GETUERRW for each returned row, advancing OUTCNT as it goes. Each
' column holds header fields, fifteen check codes, the two amounts compared by each check and a
' result mark. Any failure is rethrown with the method name prefixed.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsCheck
    ''' <summary>
    ''' g選択 picks the scope: 0 checks only the insurer number in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 checks every
    ''' insurer whose 保険者マスタ row has SEL=1. The function returns True once all rows have been
    ''' written, and any error surfaces as an exception rather than as a False result.
    ''' </summary>
    Public Function GB0CHK91(ByVal g選択 As Integer) As Boolean

        '基本データ：保健者・市区町村番号
        Dim GB0CHK_rd As OdbcDataReader = Nothing

        Dim sql As String = ""


        ' Each column is aliased with a tb1_ or tb2_ prefix so the reader can address every value
        ' by its table, as the loop below does.
        sql = "SELECT "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TUKI As tb1_TUKI"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.G0B109 As tb1_G0B109"
        sql += ", tb1.G0B110 As tb1_G0B110"
        sql += ", tb1.G0B175 As tb1_G0B175"
        sql += ", tb1.G0B186 As tb1_G0B186"
        sql += ", tb1.G0B108 As tb1_G0B108"
        sql += ", tb1.G0B111 As tb1_G0B111"
        sql += ", tb1.G0B112 As tb1_G0B112"
        sql += ", tb1.G0B072 As tb1_G0B072"
        sql += ", tb1.G0B115 As tb1_G0B115"
        sql += ", tb1.G0B073 As tb1_G0B073"
        sql += ", tb1.G0B125 As tb1_G0B125"
        sql += ", tb1.G0B075 As tb1_G0B075"
        sql += ", tb1.G0B135 As tb1_G0B135"
        sql += ", tb1.G0B152 As tb1_G0B152"
        sql += ", tb1.G0B160 As tb1_G0B160"
        sql += ", tb1.G0B123 As tb1_G0B123"
        sql += ", tb1.G0B118 As tb1_G0B118"
        sql += ", tb1.G0B133 As tb1_G0B133"
        sql += ", tb1.G0B128 As tb1_G0B128"
        sql += ", tb1.G0B140 As tb1_G0B140"
        sql += ", tb1.G0B154 As tb1_G0B154"
        sql += ", tb1.G0B077 As tb1_G0B077"
        sql += ", tb1.G0B078 As tb1_G0B078"
        sql += ", tb1.G0B079 As tb1_G0B079"
        sql += ", tb1.G0B023 As tb1_G0B023"
        sql += ", tb2.G0B220 As tb2_G0B220"
        sql += ", tb2.G0B231 As tb2_G0B231"
        sql += ", tb2.G0B312 As tb2_G0B312"
        sql += ", tb2.G0B320 As tb2_G0B320"
        sql += ", tb2.G0B313 As tb2_G0B313"
        sql += ", tb2.G0B322 As tb2_G0B322"
        sql += ", tb2.G0B479 As tb2_G0B479"
        sql += ", tb2.G0B480 As tb2_G0B480"
        sql += ", tb2.G0B488 As tb2_G0B488"
        sql += ", tb2.G0B489 As tb2_G0B489"

        sql += " FROM GETUB0 As tb1 "
        ' The join needs a matching GETUB02 row on all four keys, so a GETUB0 row without one
        ' produces no result row.
        sql += " INNER JOIN GETUB02 As tb2 On tb1.NENDO =  tb2.NENDO AND tb1.TUKI =  tb2.TUKI AND tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD"

        ' g選択 is spliced in as a literal, so the SQL compares it with 0 or 1 and only one branch
        ' of the OR can hold; any other value matches nothing. HCD is further limited to 1 through
        ' 299, or 999.
        sql += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND (tb1.HCD between 1 AND 299 OR tb1.HCD=999) "

        GB0CHK91 = False

        Try

            'READ1（基本データ：保健者・市区町村番号 ）
            GB0CHK_rd = dbj.ExecuteSql2(sql)

            ' When the query returns no rows, nothing is appended and OUTCNT keeps its earlier
            ' value.
            If GB0CHK_rd.HasRows Then
                While GB0CHK_rd.Read
                    Dim gMax_NENDO As Date = GB0CHK_rd.Item("tb1_NENDO")
                    Dim gTuki_As As Decimal
                    ' TUKI is formatted as yyyyMMdd and characters 4 and 5 are taken, which gives
                    ' the month; for example, a date in May yields "05", which is stored as 5.
                    gTuki_As = Date.Parse(GB0CHK_rd.Item("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2)
                    Dim gHCD As Decimal
                    gHCD = If(GB0CHK_rd.Item("tb1_HCD") = 999, 0, GB0CHK_rd.Item("tb1_HCD"))
                    ' The value 22 marks a row whose TUKI falls in month 4 or 5 of a calendar year
                    ' other than NENDO's, and every other row gets 21. The label in slot 5 is
                    ' chosen from this value.
                    Dim safe_status As Decimal = If((gTuki_As = 4 Or gTuki_As = 5) And Date.Parse(GB0CHK_rd.Item("tb1_NENDO")).ToString("yyyy") <> Date.Parse(GB0CHK_rd.Item("tb1_TUKI")).ToString("yyyy"), 22, 21)

                    ' OUTCNT is advanced before it is used, so each new row goes at the new count
                    ' and rows left by earlier calls are kept.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can change only the last dimension, so the 401 slots per row
                    ' stay fixed while the row count grows by one. The array is copied again on
                    ' every pass through the loop.
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    ' Slots 0 to 5 hold the header: NENDO and TUKI as yyyy/MM/dd text, then TCD,
                    ' HCD, the 21/22 status and its label.
                    GETUERRW(0, OUTCNT) = Date.Parse(GB0CHK_rd.Item("tb1_NENDO")).ToString("yyyy/MM/dd")

                    If Not IsDBNull(GB0CHK_rd.Item("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(GB0CHK_rd.Item("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If

                    GETUERRW(2, OUTCNT) = GB0CHK_rd.Item("tb1_TCD")
                    GETUERRW(3, OUTCNT) = GB0CHK_rd.Item("tb1_HCD")
                    ' This repeats the condition used for safe_status, so slot 4 and the label in
                    ' slot 5 always agree.
                    GETUERRW(4, OUTCNT) = If((gTuki_As = 4 Or gTuki_As = 5) And Date.Parse(GB0CHK_rd.Item("tb1_NENDO")).ToString("yyyy") <> Date.Parse(GB0CHK_rd.Item("tb1_TUKI")).ToString("yyyy"), 22, 21)
                    GETUERRW(5, OUTCNT) = If(safe_status = 21, "事業月報Ｂ表", "前年度事業月報Ｂ表")
                    ' Each check uses four slots spaced 84 apart: the code at k, the left amount
                    ' at k+84, the right amount at k+168 and the mark at k+252. For EGBC155, k=6,
                    ' which gives slots 90, 174 and 258; the checks run from k=6 to k=20.
                    GETUERRW(6, OUTCNT) = "EGBC155"
                    ' Val turns the value into a number, and "#,0" adds thousand separators with
                    ' no decimals, so 1234567 shows as "1,234,567".
                    GETUERRW(90, OUTCNT) = (Val((GB0CHK_rd.Item("tb2_G0B220")))).ToString("#,0")
                    GETUERRW(174, OUTCNT) = (Val((GB0CHK_rd.Item("tb2_G0B231")))).ToString("#,0")
                    ' The mark compares the raw column values, not the formatted text, and shows ○
                    ' when they match and × when they do not.
                    GETUERRW(258, OUTCNT) = If(GB0CHK_rd.Item("tb2_G0B220") = GB0CHK_rd.Item("tb2_G0B231"), "○", "×")

                    GETUERRW(7, OUTCNT) = "EGBC129"
                    GETUERRW(91, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B175")))).ToString("#,0")
                    GETUERRW(175, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B186")))).ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(GB0CHK_rd.Item("tb1_G0B175") = GB0CHK_rd.Item("tb1_G0B186"), "○", "×")

                    GETUERRW(8, OUTCNT) = "EGBC035"
                    GETUERRW(92, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B108")))).ToString("#,0")
                    ' Here the right-hand amount is a sum: G0B108 must equal G0B109+G0B111+G0B112,
                    ' so 100 against 60+30+10 gives ○.
                    GETUERRW(176, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B109") + GB0CHK_rd.Item("tb1_G0B111") + GB0CHK_rd.Item("tb1_G0B112")))).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(GB0CHK_rd.Item("tb1_G0B108") = (GB0CHK_rd.Item("tb1_G0B109") + GB0CHK_rd.Item("tb1_G0B111") + GB0CHK_rd.Item("tb1_G0B112")), "○", "×")

                    GETUERRW(9, OUTCNT) = "EGBC158"
                    GETUERRW(93, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B072")))).ToString("#,0")
                    GETUERRW(177, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B115")))).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(GB0CHK_rd.Item("tb1_G0B072") = GB0CHK_rd.Item("tb1_G0B115"), "○", "×")

                    GETUERRW(10, OUTCNT) = "EGBC159"
                    GETUERRW(94, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B073")))).ToString("#,0")
                    GETUERRW(178, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B125")))).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(GB0CHK_rd.Item("tb1_G0B073") = GB0CHK_rd.Item("tb1_G0B125"), "○", "×")

                    GETUERRW(11, OUTCNT) = "EGBC160"
                    GETUERRW(95, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B075")))).ToString("#,0")
                    GETUERRW(179, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B135")))).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(GB0CHK_rd.Item("tb1_G0B075") = GB0CHK_rd.Item("tb1_G0B135"), "○", "×")

                    GETUERRW(12, OUTCNT) = "EGBC161"
                    GETUERRW(96, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B152")))).ToString("#,0")
                    GETUERRW(180, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B160")))).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(GB0CHK_rd.Item("tb1_G0B152") = GB0CHK_rd.Item("tb1_G0B160"), "○", "×")

                    GETUERRW(13, OUTCNT) = "EGBC146"
                    GETUERRW(97, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B123")))).ToString("#,0")
                    GETUERRW(181, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B118")))).ToString("#,0")
                    ' EGBC146 and EGBC147 pass when the first amount is at most the second rather
                    ' than equal to it, so 80 against 100 gives ○.
                    GETUERRW(265, OUTCNT) = If(GB0CHK_rd.Item("tb1_G0B123") <= GB0CHK_rd.Item("tb1_G0B118"), "○", "×")

                    GETUERRW(14, OUTCNT) = "EGBC147"
                    GETUERRW(98, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B133")))).ToString("#,0")
                    GETUERRW(182, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B128")))).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(GB0CHK_rd.Item("tb1_G0B133") <= GB0CHK_rd.Item("tb1_G0B128"), "○", "×")

                    GETUERRW(15, OUTCNT) = "EGBC162"
                    GETUERRW(99, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B140")))).ToString("#,0")
                    GETUERRW(183, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B154") + GB0CHK_rd.Item("tb1_G0B077") + GB0CHK_rd.Item("tb1_G0B078") + GB0CHK_rd.Item("tb1_G0B079")))).ToString("#,0")
                    ' EGBC162 compares G0B140 with the sum of four columns and marks a mismatch
                    ' with △ instead of ×; it is the only check here that does so.
                    GETUERRW(267, OUTCNT) = If(GB0CHK_rd.Item("tb1_G0B140") = (GB0CHK_rd.Item("tb1_G0B154") + GB0CHK_rd.Item("tb1_G0B077") + GB0CHK_rd.Item("tb1_G0B078") + GB0CHK_rd.Item("tb1_G0B079")), "○", "△")

                    GETUERRW(16, OUTCNT) = "EGBC169"
                    GETUERRW(100, OUTCNT) = (Val((GB0CHK_rd.Item("tb2_G0B312")))).ToString("#,0")
                    GETUERRW(184, OUTCNT) = (Val((GB0CHK_rd.Item("tb2_G0B320")))).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(GB0CHK_rd.Item("tb2_G0B312") = GB0CHK_rd.Item("tb2_G0B320"), "○", "×")

                    GETUERRW(17, OUTCNT) = "EGBC170"
                    GETUERRW(101, OUTCNT) = (Val((GB0CHK_rd.Item("tb2_G0B313")))).ToString("#,0")
                    GETUERRW(185, OUTCNT) = (Val((GB0CHK_rd.Item("tb2_G0B322")))).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(GB0CHK_rd.Item("tb2_G0B313") = GB0CHK_rd.Item("tb2_G0B322"), "○", "×")

                    GETUERRW(18, OUTCNT) = "EGBC219"
                    GETUERRW(102, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B023")))).ToString("#,0")
                    ' EGBC219 reuses G0B109, this time added to G0B110 and compared with G0B023.
                    GETUERRW(186, OUTCNT) = (Val((GB0CHK_rd.Item("tb1_G0B109") + GB0CHK_rd.Item("tb1_G0B110")))).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(GB0CHK_rd.Item("tb1_G0B023") = (GB0CHK_rd.Item("tb1_G0B109") + GB0CHK_rd.Item("tb1_G0B110")), "○", "×")

                    GETUERRW(19, OUTCNT) = "EGBC220"
                    GETUERRW(103, OUTCNT) = (Val((GB0CHK_rd.Item("tb2_G0B479")))).ToString("#,0")
                    GETUERRW(187, OUTCNT) = (Val((GB0CHK_rd.Item("tb2_G0B480")))).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(GB0CHK_rd.Item("tb2_G0B479") = GB0CHK_rd.Item("tb2_G0B480"), "○", "×")

                    GETUERRW(20, OUTCNT) = "EGBC221"
                    GETUERRW(104, OUTCNT) = (Val((GB0CHK_rd.Item("tb2_G0B488")))).ToString("#,0")
                    GETUERRW(188, OUTCNT) = (Val((GB0CHK_rd.Item("tb2_G0B489")))).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(GB0CHK_rd.Item("tb2_G0B488") = GB0CHK_rd.Item("tb2_G0B489"), "○", "×")
                End While
            End If

            'CLOSE1
            GB0CHK_rd.Dispose()
            ' Clearing the variable after disposal keeps the Finally block from disposing the
            ' reader a second time. When an exception occurs, it is the Finally block that
            ' releases the reader.
            GB0CHK_rd = Nothing
        Catch ex As Exception
            ' The caught exception is kept as the InnerException, and its message is prefixed with
            ' the method name.
            Throw New Exception("GB0CHK91 " + ex.Message, ex)
            'システムエラー 
        Finally
            If GB0CHK_rd IsNot Nothing Then
                GB0CHK_rd.Dispose()
            End If
        End Try

        ' This line is reached only when no exception occurred.
        GB0CHK91 = True

    End Function

End Class
