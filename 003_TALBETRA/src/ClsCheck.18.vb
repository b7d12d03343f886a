' Two checks that compare figures for the selected year (gﾈﾝﾄﾞ) and prefecture and append the
' results to the shared grid HJERRW. J0600BCHK compares each JISY07001C value with the matching
' HENY08002 value. J060111CHK compares each total in JISY07012 with the sum of its four
' breakdowns. Each method runs one query through dbj.ExecuteSql2 and reads the rows forward. For
' each row it adds one column to HJERRW, whose column index is the running counter OUTCNT. Both
' counter and grid persist across calls, so later checks append after earlier ones. Any error is
' rethrown with the method name in front.
Imports System.Data.SqlClient
Imports System.Data.Odbc


Partial Public Class ClsCheck
    '-------------------------------------------------------------------------------
    '　機能：28,29（特定診査　特定健診の該当者・非該当者・回答状況）CHK
    '　引数：g選択
    '　戻値：True: 正常（エラー時は例外）
    '-------------------------------------------------------------------------------
    Public Function J0600BCHK(ByVal g選択 As Integer) As Boolean

        Dim dbReader As OdbcDataReader = Nothing
        Dim SQLstr As String = ""

        ' Every column gets a tb1_ or tb2_ alias, and the loop reads values only by these aliases,
        ' so renaming one here means changing its lookups below too.
        SQLstr = "SELECT "
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ", tb1.TUKI As tb1_TUKI"
        SQLstr = SQLstr & ", tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ", tb1.HCD As tb1_HCD"
        SQLstr = SQLstr & ", tb1.J5211 As tb1_J5211"
        SQLstr = SQLstr & ", tb1.J5212 As tb1_J5212"
        SQLstr = SQLstr & ", tb1.J5241 As tb1_J5241"
        SQLstr = SQLstr & ", tb1.J5252 As tb1_J5252"
        SQLstr = SQLstr & ", tb1.J5301 As tb1_J5301"
        SQLstr = SQLstr & ", tb1.J5302 As tb1_J5302"
        SQLstr = SQLstr & ", tb1.J5311 As tb1_J5311"
        SQLstr = SQLstr & ", tb1.J5312 As tb1_J5312"
        SQLstr = SQLstr & ", tb2.H5211 As tb2_H5211"
        SQLstr = SQLstr & ", tb2.H5272 As tb2_H5272"
        SQLstr = SQLstr & ", tb2.H5241 As tb2_H5241"
        SQLstr = SQLstr & ", tb2.H5252 As tb2_H5252"
        SQLstr = SQLstr & ", tb2.H5301 As tb2_H5301"
        SQLstr = SQLstr & ", tb2.H5302 As tb2_H5302"
        SQLstr = SQLstr & ", tb2.H5311 As tb2_H5311"
        SQLstr = SQLstr & ", tb2.H5312 As tb2_H5312"
        SQLstr = SQLstr & " FROM JISY07001C As tb1 "
        ' The join matches on year, prefecture and insurer. If HENY08002 held several rows for one
        ' key, the JISY07001C row would come back once per match and add one column each time.
        SQLstr = SQLstr & " LEFT JOIN HENY08002 As tb2"
        SQLstr = SQLstr & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' AND binds tighter than OR. With g選択 0, only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked. With 1,
        ' every insurer of the prefecture whose SEL in 保険者マスタ is 1 is checked. Any other value
        ' selects no rows. This form covers HCD 1 to 299 only.
        SQLstr = SQLstr & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        J0600BCHK = False

        Try
            ' The reader returned here is owned by this method. It is disposed at the end of the
            ' Try on success, or in Finally after an error.
            dbReader = dbj.ExecuteSql2(SQLstr)

            ' When no row matches, nothing is appended, OUTCNT stays as it was, and the function
            ' still returns True.
            If dbReader.HasRows = True Then

                Do Until dbReader.Read() = False

                    ' CDate throws if NENDO cannot be read as a date, and that ends the check
                    ' through the Catch.
                    Dim date_NENDO As Date = CDate(dbReader("tb1_NENDO"))

                    ' Every slot starts as "0", so a null value, or a missing HENY08002 row from
                    ' the LEFT JOIN, is compared as 0.
                    Dim TUKI(12) As String
                    For ii As Integer = 0 To 12
                        TUKI(ii) = "0"
                    Next

                    If dbReader.HasRows = True Then
                        ' Only slots 0 to 3 and 6 to 9 are filled. Slots 4, 5, 10, 11 and 12 stay
                        ' "0" and are not read below.
                        If Not IsDBNull(dbReader("tb2_H5211")) Then
                            TUKI(0) = CStr(dbReader("tb2_H5211"))
                        End If
                        If Not IsDBNull(dbReader("tb2_H5272")) Then
                            TUKI(1) = CStr(dbReader("tb2_H5272"))
                        End If
                        If Not IsDBNull(dbReader("tb2_H5241")) Then
                            TUKI(2) = CStr(dbReader("tb2_H5241"))
                        End If
                        If Not IsDBNull(dbReader("tb2_H5252")) Then
                            TUKI(3) = CStr(dbReader("tb2_H5252"))
                        End If
                        If Not IsDBNull(dbReader("tb2_H5301")) Then
                            TUKI(6) = CStr(dbReader("tb2_H5301"))
                        End If
                        If Not IsDBNull(dbReader("tb2_H5302")) Then
                            TUKI(7) = CStr(dbReader("tb2_H5302"))
                        End If
                        If Not IsDBNull(dbReader("tb2_H5311")) Then
                            TUKI(8) = CStr(dbReader("tb2_H5311"))
                        End If
                        If Not IsDBNull(dbReader("tb2_H5312")) Then
                            TUKI(9) = CStr(dbReader("tb2_H5312"))
                        End If
                    End If

                    ' Val reads only the leading numeric part of the text, so "12a" gives 12 and
                    ' "" gives 0. Its Double result is stored as Decimal here.
                    Dim H5211 As Decimal = Val(TUKI(0))
                    Dim H5272 As Decimal = Val(TUKI(1))
                    Dim H5241 As Decimal = Val(TUKI(2))
                    Dim H5252 As Decimal = Val(TUKI(3))

                    Dim H5301 As Decimal = Val(TUKI(6))
                    Dim H5302 As Decimal = Val(TUKI(7))
                    Dim H5311 As Decimal = Val(TUKI(8))
                    Dim H5312 As Decimal = Val(TUKI(9))

                    ' OUTCNT is not reset here, so each database row becomes the next column after
                    ' whatever columns earlier calls have already written.
                    OUTCNT += 1

                    ' ReDim Preserve can only grow the last dimension. Rows 0 to 400 stay fixed,
                    ' one column is added per database row, and earlier columns keep their
                    ' contents.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Rows 0 to 5 form the header of the column: year, month, prefecture, insurer,
                    ' the fixed number 708 and the form title.
                    HJERRW(0, OUTCNT) = CStr(dbReader("tb1_NENDO"))

                    If Not IsDBNull(dbReader("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = CStr(dbReader("tb1_TUKI"))
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If

                    HJERRW(2, OUTCNT) = CStr(dbReader("tb1_TCD"))
                    HJERRW(3, OUTCNT) = CStr(dbReader("tb1_HCD"))
                    HJERRW(4, OUTCNT) = CStr(708)
                    HJERRW(5, OUTCNT) = "様式第６－Ｂ"
                    ' From row 6 on, each item k uses four rows: k holds its code, k+80 this
                    ' table's value, k+160 the compared value and k+240 the mark. This form uses k
                    ' from 6 to 17.
                    HJERRW(6, OUTCNT) = "EJ06B03"
                    'Y軸
                    HJERRW(006 + 80, OUTCNT) = Val(dbReader("tb1_J5211") + 0).ToString("#,0")
                    HJERRW(006 + 160, OUTCNT) = Val(H5211).ToString("#,0")
                    ' Adding 0 makes the late-bound comparison numeric. A mismatch with the
                    ' reference data is marked △, while the breakdown checks use ×.
                    HJERRW(006 + 240, OUTCNT) = If(dbReader("tb1_J5211") + 0 = H5211, "○", "△")

                    HJERRW(7, OUTCNT) = "EJ06B04"
                    HJERRW(7 + 80, OUTCNT) = Val(dbReader("tb1_J5212") + 0).ToString("#,0")
                    HJERRW(7 + 160, OUTCNT) = Val(H5272).ToString("#,0")
                    ' Slot 1 of TUKI, read from H5272, is the value J5212 is compared with.
                    HJERRW(7 + 240, OUTCNT) = If(dbReader("tb1_J5212") + 0 = H5272, "○", "△")

                    HJERRW(8, OUTCNT) = "EJ06B07"
                    HJERRW(8 + 80, OUTCNT) = Val(dbReader("tb1_J5241") + 0).ToString("#,0")
                    HJERRW(8 + 160, OUTCNT) = Val(H5241).ToString("#,0")
                    HJERRW(8 + 240, OUTCNT) = If(dbReader("tb1_J5241") + 0 = H5241, "○", "△")

                    HJERRW(9, OUTCNT) = "EJ06B14"
                    HJERRW(9 + 80, OUTCNT) = Val(dbReader("tb1_J5252") + 0).ToString("#,0")
                    HJERRW(9 + 160, OUTCNT) = Val(H5252).ToString("#,0")
                    HJERRW(9 + 240, OUTCNT) = If(dbReader("tb1_J5252") + 0 = H5252, "○", "△")

                    ' Blank slots get "" because the cells added by ReDim Preserve would otherwise
                    ' hold Nothing.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(10 + 80, OUTCNT) = ""
                    HJERRW(10 + 160, OUTCNT) = ""
                    HJERRW(10 + 240, OUTCNT) = ""

                    HJERRW(11, OUTCNT) = ""
                    HJERRW(11 + 80, OUTCNT) = ""
                    HJERRW(11 + 160, OUTCNT) = ""
                    HJERRW(11 + 240, OUTCNT) = ""

                    ' Items 12 to 15 take their compared values from TUKI slots 6 to 9, in the
                    ' order H5301, H5302, H5311, H5312.
                    HJERRW(12, OUTCNT) = "EJ06B12"
                    HJERRW(12 + 80, OUTCNT) = Val(dbReader("tb1_J5301") + 0).ToString("#,0")
                    HJERRW(12 + 160, OUTCNT) = Val(H5301).ToString("#,0")
                    HJERRW(12 + 240, OUTCNT) = If(dbReader("tb1_J5301") + 0 = H5301, "○", "△")

                    HJERRW(13, OUTCNT) = "EJ06B17"
                    HJERRW(13 + 80, OUTCNT) = Val(dbReader("tb1_J5302") + 0).ToString("#,0")
                    HJERRW(13 + 160, OUTCNT) = Val(H5302).ToString("#,0")
                    HJERRW(13 + 240, OUTCNT) = If(dbReader("tb1_J5302") + 0 = H5302, "○", "△")

                    HJERRW(14, OUTCNT) = "EJ06B13"
                    HJERRW(14 + 80, OUTCNT) = Val(dbReader("tb1_J5311") + 0).ToString("#,0")
                    HJERRW(14 + 160, OUTCNT) = Val(H5311).ToString("#,0")
                    HJERRW(14 + 240, OUTCNT) = If(dbReader("tb1_J5311") + 0 = H5311, "○", "△")

                    HJERRW(15, OUTCNT) = "EJ06B18"
                    HJERRW(15 + 80, OUTCNT) = Val(dbReader("tb1_J5312") + 0).ToString("#,0")
                    HJERRW(15 + 160, OUTCNT) = Val(H5312).ToString("#,0")
                    HJERRW(15 + 240, OUTCNT) = If(dbReader("tb1_J5312") + 0 = H5312, "○", "△")

                    ' Items 16 and 17 are blank in the same way as 10 and 11, so the last slot
                    ' written for this form is row 17+240.
                    HJERRW(16, OUTCNT) = ""
                    HJERRW(16 + 80, OUTCNT) = ""
                    HJERRW(16 + 160, OUTCNT) = ""
                    HJERRW(16 + 240, OUTCNT) = ""

                    HJERRW(17, OUTCNT) = ""
                    HJERRW(17 + 80, OUTCNT) = ""
                    HJERRW(17 + 160, OUTCNT) = ""
                    HJERRW(17 + 240, OUTCNT) = ""


                Loop

            End If

            dbReader.Dispose()
            ' Set to Nothing so Finally does not dispose the reader a second time.
            dbReader = Nothing


        Catch ex As Exception

            ' The function name is put in front of the message and the original is kept as the
            ' inner exception. A failure is never reported by returning False.
            Throw New Exception("J0600BCHK " + ex.Message, ex)

        Finally

            ' Reached with a live reader only when an exception was thrown after the query opened
            ' it. The reader is disposed before the wrapped exception propagates.
            If Not dbReader Is Nothing Then
                dbReader.Dispose()
            End If

        End Try


        Return True

    End Function
    '-------------------------------------------------------------------------------
    '　機能：8,11（第２期保健事業（国保組合）支払件数内訳）チェック
    '　引数：g選択
    '　戻値：True: 正常（エラー時は例外）
    '-------------------------------------------------------------------------------
    Public Function J060111CHK(ByVal g選択 As Integer) As Boolean

        Dim dbReader As OdbcDataReader = Nothing

        Dim SQLstr As String = ""

        ' No join is needed, because each check compares a total with four breakdown columns of
        ' the same JISY07012 row.
        SQLstr = "SELECT "
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ", tb1.TUKI As tb1_TUKI"
        SQLstr = SQLstr & ", tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ", tb1.HCD As tb1_HCD"
        SQLstr = SQLstr & ", tb1.J5191 As tb1_J5191"
        SQLstr = SQLstr & ", tb1.J1191 As tb1_J1191"
        SQLstr = SQLstr & ", tb1.J2191 As tb1_J2191"
        SQLstr = SQLstr & ", tb1.J3191 As tb1_J3191"
        SQLstr = SQLstr & ", tb1.J4191 As tb1_J4191"
        SQLstr = SQLstr & ", tb1.J5491 As tb1_J5491"
        SQLstr = SQLstr & ", tb1.J1491 As tb1_J1491"
        SQLstr = SQLstr & ", tb1.J2491 As tb1_J2491"
        SQLstr = SQLstr & ", tb1.J3491 As tb1_J3491"
        SQLstr = SQLstr & ", tb1.J4491 As tb1_J4491"
        SQLstr = SQLstr & ", tb1.J5791 As tb1_J5791"
        SQLstr = SQLstr & ", tb1.J1791 As tb1_J1791"
        SQLstr = SQLstr & ", tb1.J2791 As tb1_J2791"
        SQLstr = SQLstr & ", tb1.J3791 As tb1_J3791"
        SQLstr = SQLstr & ", tb1.J4791 As tb1_J4791"
        SQLstr = SQLstr & " FROM JISY07012 As tb1 "
        ' Same selection rule as J0600BCHK, but only for HCD 300 to 887 with DIV 03.
        SQLstr = SQLstr & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=03 "


        J060111CHK = False

        Try
            ' As in J0600BCHK, this method owns the reader and disposes it on both the normal and
            ' the error path.
            dbReader = dbj.ExecuteSql2(SQLstr)

            ' With no matching row, no column is added and the function still returns True.
            If dbReader.HasRows = True Then

                Do Until dbReader.Read() = False

                    ' CDate throws on a NENDO that is not a date, ending the check through the
                    ' Catch.
                    Dim date_NENDO As Date = CDate(dbReader("tb1_NENDO"))

                    OUTCNT += 1

                    ' The new column is blank until filled below; rows beyond the three item slots
                    ' stay Nothing for this form.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' The header rows are laid out as in J0600BCHK, with the fixed number 710 and
                    ' this form's title.
                    HJERRW(0, OUTCNT) = CStr(dbReader("tb1_NENDO"))

                    If Not IsDBNull(dbReader("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = CStr(dbReader("tb1_TUKI"))
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If

                    HJERRW(2, OUTCNT) = CStr(dbReader("tb1_TCD"))
                    HJERRW(3, OUTCNT) = CStr(dbReader("tb1_HCD"))
                    HJERRW(4, OUTCNT) = CStr(710)
                    HJERRW(5, OUTCNT) = "様式第６－１（その１－１）"
                    ' Only three items are written here, in slots 6, 7 and 8, using the same k,
                    ' k+80, k+160 and k+240 layout.
                    HJERRW(6, OUTCNT) = "EJ61111"
                    'Y軸
                    HJERRW(006 + 80, OUTCNT) = Val(dbReader("tb1_J5191") + 0).ToString("#,0")
                    ' Row k+160 shows the sum of the four breakdowns, formatted with separators
                    ' like the total at k+80.
                    HJERRW(006 + 160, OUTCNT) = Val(dbReader("tb1_J1191") + dbReader("tb1_J2191") + dbReader("tb1_J3191") + dbReader("tb1_J4191") + 0).ToString("#,0")
                    ' Each total must equal the sum of its four breakdowns. For example, J5191 of
                    ' 10 against 4+3+2+1 gives ○, and against 4+3+2+0 gives ×.
                    HJERRW(006 + 240, OUTCNT) = If(dbReader("tb1_J5191") + 0 = dbReader("tb1_J1191") + dbReader("tb1_J2191") + dbReader("tb1_J3191") + dbReader("tb1_J4191") + 0, "○", "×")

                    HJERRW(7, OUTCNT) = "EJ61112"
                    ' Each item pairs a J5 total with J1 to J4 columns sharing its last three
                    ' digits: 191, 491 and 791 for the three items.
                    HJERRW(7 + 80, OUTCNT) = Val(dbReader("tb1_J5491") + 0).ToString("#,0")
                    HJERRW(7 + 160, OUTCNT) = Val(dbReader("tb1_J1491") + dbReader("tb1_J2491") + dbReader("tb1_J3491") + dbReader("tb1_J4491") + 0).ToString("#,0")
                    HJERRW(7 + 240, OUTCNT) = If(dbReader("tb1_J5491") + 0 = dbReader("tb1_J1491") + dbReader("tb1_J2491") + dbReader("tb1_J3491") + dbReader("tb1_J4491") + 0, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ61113"
                    HJERRW(8 + 80, OUTCNT) = Val(dbReader("tb1_J5791") + 0).ToString("#,0")
                    HJERRW(8 + 160, OUTCNT) = Val(dbReader("tb1_J1791") + dbReader("tb1_J2791") + dbReader("tb1_J3791") + dbReader("tb1_J4791") + 0).ToString("#,0")
                    HJERRW(8 + 240, OUTCNT) = If(dbReader("tb1_J5791") + 0 = dbReader("tb1_J1791") + dbReader("tb1_J2791") + dbReader("tb1_J3791") + dbReader("tb1_J4791") + 0, "○", "×")

                Loop

            End If

            ' On the normal path the reader is closed here, before the method returns True.
            dbReader.Dispose()
            ' Set to Nothing so Finally does not dispose the reader again.
            dbReader = Nothing


        Catch ex As Exception

            ' Prefixes the function name and keeps the original as the inner exception.
            Throw New Exception("J060111CHK " + ex.Message, ex)

        Finally

            ' This runs after the Catch has built its wrapped exception, so the reader is released
            ' before the error reaches the caller.
            If Not dbReader Is Nothing Then
                dbReader.Dispose()
            End If

        End Try

        Return True

    End Function
End Class
