' Copies entries of the two-dimensional array JISYFDW2 into table JISNC2, one database row per
' entry along its second dimension. DJIN0C0B walks the entries until one has an empty first cell.
' It keeps entries whose index 7 cell is "NC2" and whose year falls within the given bounds. For
' each kept entry whose insurer code ワーク有 accepts, it tries an UPDATE keyed on CHKKEY and falls
' back to an INSERT when nothing was updated. Cells 8 to 32 feed the 25 columns J0011 to J0055 in
' order, and Option Strict Off is what lets a Date be held in a String variable below.
Option Strict Off
Imports System.Data.Common
Imports System.Math

Partial Public Class FPDCLASSjH30
    '保険者マスタ


    '=============================================================================
    ' 概要　: JISYDW2（共同指定単位行）DBを行単位に保存する
    Public Function DJIN0C0B(g開始年度 As String,
                                      g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim i As Integer
        Dim CHKKEY As String
        Dim Sql As String
        Dim f_date As String
        Dim j_year As String

        Dim Tcd As String
        Dim percnt As String
        ' The function returns False only on the early exit below; any failure inside Try is
        ' rethrown instead of being returned as False.
        DJIN0C0B = False
        Try
            If JISYFDW2 Is Nothing Then
                DJIN0C0B = False
                Exit Function
            End If

            ' Holds the result of ExecuteSql5 and is read only to decide whether the INSERT
            ' follows the UPDATE.
            Dim iCnt As Integer

            '単位行のデータ
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' The first entry whose index 0 cell is empty or Nothing ends the loop, so filled
                ' entries after a gap are never saved.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' Index 0 holds a year offset from 2000: "18" gives 18 + 2000 = 2018, formatted as
                ' "2018" and joined into "20180101". A non-numeric cell makes Val return 0, so the
                ' year becomes 2000.
                f_date = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"

                ' The text is reshaped to "2018/01/01" and parsed, then the Date is implicitly
                ' turned back into text using the current culture. So j_year holds a full date
                ' text rather than just the year, and that text is what goes into NENDO.
                j_year = Date.Parse(f_date.Substring(0, 4) & "/" & f_date.Substring(4, 2) & "/" & f_date.Substring(6, 2))

                ' The bounds are compared as text against j_year, so their format decides which
                ' entries pass, and index 7 must equal "NC2" exactly.
                If JISYFDW2(7, i) = "NC2" And j_year >= g開始年度 And j_year <= g終了年度 Then
                    Tcd = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Every key uses the caller's prefecture code and this fixed "00", so two
                    ' entries with the same year and insurer code share one CHKKEY and the later
                    ' entry overwrites the earlier row.
                    percnt = "00"
                    ' CHKKEY is the year, six zeros, the prefecture code, the insurer code as
                    ' three digits, and "00". For example 2018, "13" and "5" give "201800000013005" & "00".
                    ' The UPDATE finds its row by this key alone.
                    CHKKEY = Date.Parse(j_year).ToString("yyyy") & "000000" & Tcd & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(percnt).ToString("00")


                    ' The entry is saved only when ワーク有 returns True for its index 2 insurer code,
                    ' passed with 保険者マスタ, HCD and the condition that TCD equals the prefecture
                    ' code and SEL is 1; otherwise it is skipped without notice.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then
                        Sql = ""
                        Sql += "UPDATE JISNC2"
                        Sql += "   SET "
                        Sql += "NENDO = '" & j_year & "'"
                        Sql += ",TUKI = null"
                        Sql += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Val turns a non-numeric cell into 0 and "000" pads the result, so "5"
                        ' becomes "005", and the value is written unquoted.
                        Sql += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        Sql += ",DIV = " & "00"
                        Sql += ",CHKKEY = '" & CHKKEY & "'"
                        ' Cells 8 to 32 map in order to J0011..J0015, J0021..J0025 and so on up to
                        ' J0051..J0055, five per group, and any non-numeric cell is stored as 0.
                        Sql += ",J0011 = " & CStr(Val(JISYFDW2(8, i))) 'a
                        Sql += ",J0012 = " & CStr(Val(JISYFDW2(9, i)))
                        Sql += ",J0013 = " & CStr(Val(JISYFDW2(10, i)))
                        Sql += ",J0014 = " & CStr(Val(JISYFDW2(11, i)))
                        Sql += ",J0015 = " & CStr(Val(JISYFDW2(12, i))) 'e
                        Sql += ",J0021 = " & CStr(Val(JISYFDW2(13, i))) 'f
                        Sql += ",J0022 = " & CStr(Val(JISYFDW2(14, i)))
                        Sql += ",J0023 = " & CStr(Val(JISYFDW2(15, i)))
                        Sql += ",J0024 = " & CStr(Val(JISYFDW2(16, i)))
                        Sql += ",J0025 = " & CStr(Val(JISYFDW2(17, i))) 'j
                        Sql += ",J0031 = " & CStr(Val(JISYFDW2(18, i))) 'k
                        Sql += ",J0032 = " & CStr(Val(JISYFDW2(19, i)))
                        Sql += ",J0033 = " & CStr(Val(JISYFDW2(20, i)))
                        Sql += ",J0034 = " & CStr(Val(JISYFDW2(21, i)))
                        Sql += ",J0035 = " & CStr(Val(JISYFDW2(22, i))) 'o
                        Sql += ",J0041 = " & CStr(Val(JISYFDW2(23, i))) 'p
                        Sql += ",J0042 = " & CStr(Val(JISYFDW2(24, i)))
                        Sql += ",J0043 = " & CStr(Val(JISYFDW2(25, i)))
                        Sql += ",J0044 = " & CStr(Val(JISYFDW2(26, i)))
                        Sql += ",J0045 = " & CStr(Val(JISYFDW2(27, i))) 'u
                        Sql += ",J0051 = " & CStr(Val(JISYFDW2(28, i))) 'v
                        Sql += ",J0052 = " & CStr(Val(JISYFDW2(29, i)))
                        Sql += ",J0053 = " & CStr(Val(JISYFDW2(30, i)))
                        Sql += ",J0054 = " & CStr(Val(JISYFDW2(31, i)))
                        Sql += ",J0055 = " & CStr(Val(JISYFDW2(32, i))) 'z

                        ' SEL is reset to 0 on every save, the same value the INSERT writes.
                        Sql += ",SEL = 0"
                        ' CDATE receives today's date as text in the current culture's format.
                        Sql += ",CDATE = '" & CStr(Date.Today) & "'"
                        Sql += " WHERE "
                        Sql += "CHKKEY = '" & CHKKEY & "'"

                        ' The result of ExecuteSql5 is converted to Integer and taken as the
                        ' number of rows the UPDATE changed.
                        iCnt = CType(dbj.ExecuteSql5(Sql), Integer)
                        'データが存在しない場合Insert
                        If iCnt <= 0 Then
                            ' A count of zero or less means no row carried this CHKKEY, so the
                            ' same values are inserted. When a column is added, the column list
                            ' here, the value list below and the SET list above must all change in
                            ' the same order.
                            Sql = ""
                            Sql += "Insert Into JISNC2"
                            Sql += "  ("
                            Sql += "NENDO"
                            Sql += ",TUKI"
                            Sql += ",TCD"
                            Sql += ",HCD"
                            Sql += ",DIV"
                            Sql += ",CHKKEY"
                            Sql += ",J0011"
                            Sql += ",J0012"
                            Sql += ",J0013"
                            Sql += ",J0014"
                            Sql += ",J0015"
                            Sql += ",J0021"
                            Sql += ",J0022"
                            Sql += ",J0023"
                            Sql += ",J0024"
                            Sql += ",J0025"
                            Sql += ",J0031"
                            Sql += ",J0032"
                            Sql += ",J0033"
                            Sql += ",J0034"
                            Sql += ",J0035"
                            Sql += ",J0041"
                            Sql += ",J0042"
                            Sql += ",J0043"
                            Sql += ",J0044"
                            Sql += ",J0045"
                            Sql += ",J0051"
                            Sql += ",J0052"
                            Sql += ",J0053"
                            Sql += ",J0054"
                            Sql += ",J0055"
                            Sql += ",SEL"
                            Sql += ",CDATE"
                            Sql += ") Values  ("

                            Sql += " '" & j_year & "'"
                            Sql += ", null"
                            Sql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            Sql += "," & Val(JISYFDW2(2, i)).ToString("000") '行番号
                            Sql += "," & "00"
                            Sql += ",'" & CHKKEY & "'"
                            Sql += "," & CStr(Val(JISYFDW2(8, i))) 'a
                            Sql += "," & CStr(Val(JISYFDW2(9, i)))
                            Sql += "," & CStr(Val(JISYFDW2(10, i)))
                            Sql += "," & CStr(Val(JISYFDW2(11, i)))
                            Sql += "," & CStr(Val(JISYFDW2(12, i))) 'e
                            Sql += "," & CStr(Val(JISYFDW2(13, i))) 'f
                            Sql += "," & CStr(Val(JISYFDW2(14, i)))
                            Sql += "," & CStr(Val(JISYFDW2(15, i)))
                            Sql += "," & CStr(Val(JISYFDW2(16, i)))
                            Sql += "," & CStr(Val(JISYFDW2(17, i))) 'j
                            Sql += "," & CStr(Val(JISYFDW2(18, i))) 'k
                            Sql += "," & CStr(Val(JISYFDW2(19, i)))
                            Sql += "," & CStr(Val(JISYFDW2(20, i)))
                            Sql += "," & CStr(Val(JISYFDW2(21, i)))
                            Sql += "," & CStr(Val(JISYFDW2(22, i))) 'o
                            Sql += "," & CStr(Val(JISYFDW2(23, i))) 'p
                            Sql += "," & CStr(Val(JISYFDW2(24, i)))
                            Sql += "," & CStr(Val(JISYFDW2(25, i)))
                            Sql += "," & CStr(Val(JISYFDW2(26, i)))
                            Sql += "," & CStr(Val(JISYFDW2(27, i))) 'u
                            Sql += "," & CStr(Val(JISYFDW2(28, i))) 'v
                            Sql += "," & CStr(Val(JISYFDW2(29, i)))
                            Sql += "," & CStr(Val(JISYFDW2(30, i)))
                            Sql += "," & CStr(Val(JISYFDW2(31, i)))
                            Sql += "," & CStr(Val(JISYFDW2(32, i))) 'z

                            Sql += "," & "0"
                            Sql += ", '" & CStr(Date.Today) & "'"
                            Sql += ")"

                            ' The INSERT result is stored but not checked.
                            iCnt = CType(dbj.ExecuteSql5(Sql), Integer)
                        End If

                    End If
                End If

            Next

        Catch ex As Exception
            ' Any failure, including a Date.Parse error on a malformed year, is rethrown with the
            ' method name prefixed and the original exception kept as the inner exception.
            ' Statements already run for earlier entries were sent before the failure.
            Throw New Exception("DJIN0C0B " & ex.Message, ex)
        End Try

        ' Reached only when the loop finishes, including when no entry passed the filters.
        DJIN0C0B = True
    End Function


End Class
