' Compares each JISY07041 count and unit column with its matching HENY08032 column for the chosen
' year, prefecture and insurers. Each record becomes one new column of the shared HJERRW array.
' J06040CHK builds one joined query and reads it through the ODBC reader returned by
' dbj.ExecuteSql2. For each row it copies the second table's values into a local array, with
' missing values becoming zero, and writes twenty checks. Each check holds a code, both values
' with thousands separators, and a ○ or △ mark in fixed slot ranges. OUTCNT is the shared record
' counter, so new records are added after whatever it already counts.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' 介プラ-訪問介護費・訪問型サービスの状況チェック subJ06040CHK
    ''' </summary>
    ''' <returns></returns>
    Public Function J06040CHK(ByVal g選択 As Integer) As Boolean

        ' The reader is declared outside Try so the Finally block can dispose it when the query or
        ' a row read fails.
        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""

        ' The select list pairs twenty tb1 columns with twenty tb2 columns; the tb1_ and tb2_
        ' aliases keep the two sides apart when the reader is indexed by name below.
        SQL = "SELECT "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ", tb1.TUKI As tb1_TUKI"
        SQL &= ", tb1.TCD As tb1_TCD"
        SQL &= ", tb1.HCD As tb1_HCD"
        SQL &= ", tb1.J5261 As tb1_J5261"
        SQL &= ", tb1.J5262 As tb1_J5262"
        SQL &= ", tb1.J5281 As tb1_J5281"
        SQL &= ", tb1.J5282 As tb1_J5282"
        SQL &= ", tb1.J5291 As tb1_J5291"
        SQL &= ", tb1.J5292 As tb1_J5292"
        SQL &= ", tb1.J5301 As tb1_J5301"
        SQL &= ", tb1.J5302 As tb1_J5302"
        SQL &= ", tb1.J5321 As tb1_J5321"
        SQL &= ", tb1.J5322 As tb1_J5322"
        SQL &= ", tb1.J5331 As tb1_J5331"
        SQL &= ", tb1.J5332 As tb1_J5332"
        SQL &= ", tb1.J5391 As tb1_J5391"
        SQL &= ", tb1.J5392 As tb1_J5392"
        SQL &= ", tb1.J5421 As tb1_J5421"
        SQL &= ", tb1.J5422 As tb1_J5422"
        SQL &= ", tb1.J5431 As tb1_J5431"
        SQL &= ", tb1.J5432 As tb1_J5432"
        SQL &= ", tb1.J5441 As tb1_J5441"
        SQL &= ", tb1.J5442 As tb1_J5442"

        ' Each H column is compared with the J column whose number is exactly 10 higher, e.g.
        ' H5251 with J5261, H5291 with J5301 and H5292 with J5302, as fixed by the Y index mapping
        ' and the check writes below.
        SQL &= ", tb2.H5251 As tb2_H5251"
        SQL &= ", tb2.H5252 As tb2_H5252"
        SQL &= ", tb2.H5271 As tb2_H5271"
        SQL &= ", tb2.H5272 As tb2_H5272"
        SQL &= ", tb2.H5281 As tb2_H5281"
        SQL &= ", tb2.H5282 As tb2_H5282"
        SQL &= ", tb2.H5291 As tb2_H5291"
        SQL &= ", tb2.H5292 As tb2_H5292"
        SQL &= ", tb2.H5311 As tb2_H5311"
        SQL &= ", tb2.H5312 As tb2_H5312"
        SQL &= ", tb2.H5321 As tb2_H5321"
        SQL &= ", tb2.H5322 As tb2_H5322"
        SQL &= ", tb2.H5381 As tb2_H5381"
        SQL &= ", tb2.H5382 As tb2_H5382"
        SQL &= ", tb2.H5411 As tb2_H5411"
        SQL &= ", tb2.H5412 As tb2_H5412"
        SQL &= ", tb2.H5421 As tb2_H5421"
        SQL &= ", tb2.H5422 As tb2_H5422"
        SQL &= ", tb2.H5431 As tb2_H5431"
        SQL &= ", tb2.H5432 As tb2_H5432"


        SQL &= " FROM JISY07041 As tb1 "
        ' LEFT JOIN keeps every tb1 row even when no tb2 row has the same year, prefecture and
        ' insurer; the tb2 columns then come back as DBNull and are treated as zero below.
        SQL &= " LEFT JOIN HENY08032 As tb2"
        SQL &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' Values are concatenated into the text. AND binds tighter than OR, so the filter is (HCD
        ' = current insurer AND g選択 = 0) OR (SEL in 保険者マスタ = 1 AND g選択 = 1), and the HCD range
        ' 300–887 applies to both branches. For g選択 = 1 the text reads "1=0 OR (select SEL ...)=1
        ' AND 1=1", so only insurers in the prefecture flagged SEL = 1 are returned. Any g選択 other
        ' than 0 or 1 returns no rows.
        SQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 "

        ' Although set False here, the function ends with Return True and rethrows every failure,
        ' so a caller only ever sees True or an exception.
        J06040CHK = False

        Try

            '一覧データ取得

            RS = dbj.ExecuteSql2(SQL)

            ' With no matching rows nothing is appended and OUTCNT is unchanged.
            If RS.HasRows Then

                ' Each returned row produces exactly one HJERRW record at the next OUTCNT index.
                While RS.Read

                    Dim WNENDO As Date
                    WNENDO = RS("tb1_NENDO")


                    ' Y holds twenty values, indexes 0 to 19, one per checked tb2 column. Each is
                    ' reset to "0" for every row so a value from an earlier row never carries
                    ' over.
                    Dim Y(19) As String
                    Dim X1 As Decimal
                    Dim X2 As Decimal
                    Dim X3 As Decimal
                    Dim X4 As Decimal
                    Dim X5 As Decimal
                    Dim X6 As Decimal
                    Dim X7 As Decimal
                    Dim X8 As Decimal
                    Dim X9 As Decimal
                    Dim X10 As Decimal
                    Dim X11 As Decimal
                    Dim X12 As Decimal
                    Dim X13 As Decimal
                    Dim X14 As Decimal
                    Dim X15 As Decimal
                    Dim X16 As Decimal
                    Dim X17 As Decimal
                    Dim X18 As Decimal
                    Dim X19 As Decimal
                    Dim X20 As Decimal


                    For i As Integer = 0 To 19
                        Y(i) = "0"
                    Next i

                    If RS.HasRows = True Then
                        ' Only non-null tb2 values overwrite the default, so a missing joined row
                        ' or a NULL column compares as 0.
                        If IsDBNull(RS("tb2_H5251")) = False Then
                            Y(0) = RS("tb2_H5251")
                        End If
                        If IsDBNull(RS("tb2_H5252")) = False Then
                            Y(1) = RS("tb2_H5252")
                        End If

                        If IsDBNull(RS("tb2_H5271")) = False Then
                            Y(2) = RS("tb2_H5271")
                        End If
                        If IsDBNull(RS("tb2_H5272")) = False Then
                            Y(3) = RS("tb2_H5272")
                        End If
                        '"EH5281" 
                        If IsDBNull(RS("tb2_H5281")) = False Then
                            Y(4) = RS("tb2_H5281")
                        End If
                        If IsDBNull(RS("tb2_H5282")) = False Then
                            Y(5) = RS("tb2_H5282")
                        End If
                        '"EH5291" 
                        If IsDBNull(RS("tb2_H5291")) = False Then
                            Y(6) = RS("tb2_H5291")
                        End If

                        If IsDBNull(RS("tb2_H5311")) = False Then
                            Y(7) = RS("tb2_H5311")
                        End If
                        If IsDBNull(RS("tb2_H5312")) = False Then
                            Y(8) = RS("tb2_H5312")
                        End If
                        '"EH5321" 
                        If IsDBNull(RS("tb2_H5321")) = False Then
                            Y(9) = RS("tb2_H5321")
                        End If
                        If IsDBNull(RS("tb2_H5322")) = False Then
                            Y(10) = RS("tb2_H5322")
                        End If

                        '"EH5381" 
                        If IsDBNull(RS("tb2_H5381")) = False Then
                            Y(11) = RS("tb2_H5381")
                        End If
                        If IsDBNull(RS("tb2_H5382")) = False Then
                            Y(12) = RS("tb2_H5382")
                        End If
                        If IsDBNull(RS("tb2_H5411")) = False Then
                            Y(13) = RS("tb2_H5411")
                        End If
                        If IsDBNull(RS("tb2_H5412")) = False Then
                            Y(14) = RS("tb2_H5412")
                        End If

                        If IsDBNull(RS("tb2_H5421")) = False Then
                            Y(15) = RS("tb2_H5421")
                        End If
                        If IsDBNull(RS("tb2_H5422")) = False Then
                            Y(16) = RS("tb2_H5422")
                        End If
                        If IsDBNull(RS("tb2_H5431")) = False Then
                            Y(17) = RS("tb2_H5431")
                        End If
                        If IsDBNull(RS("tb2_H5432")) = False Then
                            Y(18) = RS("tb2_H5432")
                        End If

                        ' H5292 is read last into Y(19) even though the query lists it between
                        ' H5291 and H5311; Y(19) feeds X20, which is checked under EJ64018 at the
                        ' end.
                        If IsDBNull(RS("tb2_H5292")) = False Then
                            Y(19) = RS("tb2_H5292")
                        End If

                    End If

                    ' Val reads the leading numeric part of each string and gives 0 when there is
                    ' none, so a non-numeric value compares as 0 rather than raising an error;
                    ' e.g. Val("150") is 150.
                    X1 = Val(Y(0))
                    X2 = Val(Y(1))
                    X3 = Val(Y(2))
                    X4 = Val(Y(3))
                    X5 = Val(Y(4))
                    X6 = Val(Y(5))
                    X7 = Val(Y(6))
                    X8 = Val(Y(7))
                    X9 = Val(Y(8))
                    X10 = Val(Y(9))
                    X11 = Val(Y(10))
                    X12 = Val(Y(11))
                    X13 = Val(Y(12))
                    X14 = Val(Y(13))
                    X15 = Val(Y(14))
                    X16 = Val(Y(15))
                    X17 = Val(Y(16))
                    X18 = Val(Y(17))
                    X19 = Val(Y(18))
                    X20 = Val(Y(19))

                    ' OUTCNT is shared state and is advanced before writing, so this record's
                    ' index is the new value; with OUTCNT at 0 on entry, the first record lands in
                    ' column 1.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can grow only the last dimension, which is why the record
                    ' index is the second subscript; the 401 slots of the first dimension stay
                    ' fixed and earlier records keep their contents.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = RS("tb1_NENDO") '年度()
                    ' A NULL month is stored as an empty string.
                    If IsDBNull(RS("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = RS("tb1_TUKI") '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = RS("tb1_TCD") '都道府県番号(JIS)
                    HJERRW(3, OUTCNT) = RS("tb1_HCD") '保険者番号

                    HJERRW(4, OUTCNT) = 730

                    ' Slot 5 names the form and slots 6 onward hold check codes. Each check with
                    ' its code in slot k stores the tb1 value at k + 80, the tb2 value at k + 160
                    ' and the match mark at k + 240; e.g. EJ64009 sits in 6, its values in 86 and
                    ' 166 and its mark in 246.
                    HJERRW(5, OUTCNT) = "様式第６－４"
                    HJERRW(6, OUTCNT) = "EJ64009"
                    ' The format "#,0" gives thousands separators and no decimal places, e.g.
                    ' 1234567 is shown as "1,234,567".
                    HJERRW(86, OUTCNT) = Val(RS("tb1_J5261") + 0).ToString("#,0") '小計利用回数 01行01列
                    HJERRW(166, OUTCNT) = Val(X1).ToString("#,0") '小計利用回数 01行01列
                    ' The mark compares the tb1 value with the converted tb2 value: ○ when equal,
                    ' △ otherwise. For example, J5261 = 120 with no tb2 row gives X1 = 0 and △,
                    ' while 120 against 120 gives ○.
                    HJERRW(246, OUTCNT) = If(RS("tb1_J5261") + 0 = X1, "○", "△")
                    HJERRW(7, OUTCNT) = "EJ64010"
                    HJERRW(87, OUTCNT) = Val(RS("tb1_J5262") + 0).ToString("#,0") '小計利用単位 01行02列
                    HJERRW(167, OUTCNT) = Val(X2).ToString("#,0") '小計利用単位 01行02列
                    HJERRW(247, OUTCNT) = If(RS("tb1_J5262") + 0 = X2, "○", "△")
                    ' Slots 8 and 9, with their partners 88/89, 168/169 and 248/249, are not
                    ' written by this check, so the code slots run 6, 7, then 10 to 27.
                    HJERRW(10, OUTCNT) = "EJ64013"
                    HJERRW(90, OUTCNT) = Val(RS("tb1_J5281") + 0).ToString("#,0") '小計利用回数 01行05列
                    HJERRW(170, OUTCNT) = Val(X3).ToString("#,0") '小計利用回数 01行05列
                    HJERRW(250, OUTCNT) = If(RS("tb1_J5281") + 0 = X3, "○", "△")
                    HJERRW(11, OUTCNT) = "EJ64014"
                    HJERRW(91, OUTCNT) = Val(RS("tb1_J5282") + 0).ToString("#,0") '小計利用単位 01行06列
                    HJERRW(171, OUTCNT) = Val(X4).ToString("#,0") '小計利用単位 01行06列
                    HJERRW(251, OUTCNT) = If(RS("tb1_J5282") + 0 = X4, "○", "△")
                    HJERRW(12, OUTCNT) = "EJ64015"
                    HJERRW(92, OUTCNT) = Val(RS("tb1_J5291") + 0).ToString("#,0") '小計利用回数 01行07列
                    HJERRW(172, OUTCNT) = Val(X5).ToString("#,0") '小計利用回数 01行07列
                    HJERRW(252, OUTCNT) = If(RS("tb1_J5291") + 0 = X5, "○", "△")
                    HJERRW(13, OUTCNT) = "EJ64016"
                    HJERRW(93, OUTCNT) = Val(RS("tb1_J5292") + 0).ToString("#,0") '小計利用単位 01行08列
                    HJERRW(173, OUTCNT) = Val(X6).ToString("#,0") '小計利用単位 01行08列
                    HJERRW(253, OUTCNT) = If(RS("tb1_J5292") + 0 = X6, "○", "△")

                    HJERRW(14, OUTCNT) = "EJ64017"
                    HJERRW(94, OUTCNT) = Val(RS("tb1_J5301") + 0).ToString("#,0") '小計利用回数 01行09列
                    HJERRW(174, OUTCNT) = Val(X7).ToString("#,0") '小計利用回数 01行09列
                    HJERRW(254, OUTCNT) = If(RS("tb1_J5301") + 0 = X7, "○", "△")
                    HJERRW(15, OUTCNT) = "EJ64019"
                    HJERRW(95, OUTCNT) = Val(RS("tb1_J5321") + 0).ToString("#,0") '小計利用回数 01行11列
                    HJERRW(175, OUTCNT) = Val(X8).ToString("#,0") '小計利用回数 01行11列
                    HJERRW(255, OUTCNT) = If(RS("tb1_J5321") + 0 = X8, "○", "△")
                    HJERRW(16, OUTCNT) = "EJ64031"
                    HJERRW(96, OUTCNT) = Val(RS("tb1_J5322") + 0).ToString("#,0") '小計利用単位 01行12列
                    HJERRW(176, OUTCNT) = Val(X9).ToString("#,0") '小計利用単位 01行12列
                    HJERRW(256, OUTCNT) = If(RS("tb1_J5322") + 0 = X9, "○", "△")
                    HJERRW(17, OUTCNT) = "EJ64020"
                    HJERRW(97, OUTCNT) = Val(RS("tb1_J5331") + 0).ToString("#,0") '小計利用回数 01行13列
                    HJERRW(177, OUTCNT) = Val(X10).ToString("#,0") '小計利用回数 01行13列
                    HJERRW(257, OUTCNT) = If(RS("tb1_J5331") + 0 = X10, "○", "△")
                    HJERRW(18, OUTCNT) = "EJ64021"
                    HJERRW(98, OUTCNT) = Val(RS("tb1_J5332") + 0).ToString("#,0") '小計利用単位 01行14列
                    HJERRW(178, OUTCNT) = Val(X11).ToString("#,0") '小計利用単位 01行14列
                    HJERRW(258, OUTCNT) = If(RS("tb1_J5332") + 0 = X11, "○", "△")
                    HJERRW(19, OUTCNT) = "EJ64025"
                    HJERRW(99, OUTCNT) = Val(RS("tb1_J5391") + 0).ToString("#,0") '小計利用回数 01行19列
                    HJERRW(179, OUTCNT) = Val(X12).ToString("#,0") '小計利用回数 01行19列
                    HJERRW(259, OUTCNT) = If(RS("tb1_J5391") + 0 = X12, "○", "△")
                    HJERRW(20, OUTCNT) = "EJ64032"
                    HJERRW(100, OUTCNT) = Val(RS("tb1_J5392") + 0).ToString("#,0") '小計利用単位 01行20列
                    HJERRW(180, OUTCNT) = Val(X13).ToString("#,0") '小計利用単位 01行20列
                    HJERRW(260, OUTCNT) = If(RS("tb1_J5392") + 0 = X13, "○", "△")
                    HJERRW(21, OUTCNT) = "EJ64026"
                    HJERRW(101, OUTCNT) = Val(RS("tb1_J5421") + 0).ToString("#,0") '小計利用回数 01行25列
                    HJERRW(181, OUTCNT) = Val(X14).ToString("#,0") '小計利用回数 01行25列
                    HJERRW(261, OUTCNT) = If(RS("tb1_J5421") + 0 = X14, "○", "△")
                    HJERRW(22, OUTCNT) = "EJ64033"
                    HJERRW(102, OUTCNT) = Val(RS("tb1_J5422") + 0).ToString("#,0") '小計利用単位 01行26列
                    HJERRW(182, OUTCNT) = Val(X15).ToString("#,0") '小計利用単位 01行26列
                    HJERRW(262, OUTCNT) = If(RS("tb1_J5422") + 0 = X15, "○", "△")
                    HJERRW(23, OUTCNT) = "EJ64027"
                    HJERRW(103, OUTCNT) = Val(RS("tb1_J5431") + 0).ToString("#,0") '小計利用回数 01行27列
                    HJERRW(183, OUTCNT) = Val(X16).ToString("#,0") '小計利用回数 01行27列
                    HJERRW(263, OUTCNT) = If(RS("tb1_J5431") + 0 = X16, "○", "△")
                    HJERRW(24, OUTCNT) = "EJ64028"
                    HJERRW(104, OUTCNT) = Val(RS("tb1_J5432") + 0).ToString("#,0") '小計利用単位 01行28列
                    HJERRW(184, OUTCNT) = Val(X17).ToString("#,0") '小計利用単位 01行28列
                    HJERRW(264, OUTCNT) = If(RS("tb1_J5432") + 0 = X17, "○", "△")
                    HJERRW(25, OUTCNT) = "EJ64029"
                    HJERRW(105, OUTCNT) = Val(RS("tb1_J5441") + 0).ToString("#,0") '小計利用回数 01行29列
                    HJERRW(185, OUTCNT) = Val(X18).ToString("#,0") '小計利用回数 01行29列
                    HJERRW(265, OUTCNT) = If(RS("tb1_J5441") + 0 = X18, "○", "△")
                    HJERRW(26, OUTCNT) = "EJ64030"
                    HJERRW(106, OUTCNT) = Val(RS("tb1_J5442") + 0).ToString("#,0") '小計利用単位 01行30列
                    HJERRW(186, OUTCNT) = Val(X19).ToString("#,0") '小計利用単位 01行30列
                    HJERRW(266, OUTCNT) = If(RS("tb1_J5442") + 0 = X19, "○", "△")

                    ' The twentieth check takes slot 27 after EJ64030, pairing J5302 with H5292
                    ' through X20 rather than following the query's column order.
                    HJERRW(27, OUTCNT) = "EJ64018"
                    HJERRW(107, OUTCNT) = Val(RS("tb1_J5302") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(X20).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(RS("tb1_J5302") + 0 = X20, "○", "△")


                End While

            End If

            ' Disposing and clearing the reader here means the Finally block skips it on the
            ' normal path and disposes it only when an exception left it open.
            RS.Dispose()
            RS = Nothing

        Catch ex As Exception
            ' The message is prefixed with the function name and the original exception is kept as
            ' InnerException, so the caller can tell which check failed and why.
            Throw New Exception("J06040CHK " & ex.Message, ex)
        Finally
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        ' Reached only when no exception occurred, including when the query returned no rows.
        Return True

    End Function

End Class
