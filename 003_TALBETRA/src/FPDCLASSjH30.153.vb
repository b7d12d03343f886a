' Copies the Y07025F records held in the shared two-dimensional array JISYFDW2 into table
' JISY08F22A, for a prefecture code and a fiscal-year range given by the caller. DJIY07025F13
' walks the array columns in order and filters them by form, record code and year. For each kept
' column it fetches four more records (REC 02, 04, 06 and 08) for the same year, prefecture and
' insurer through ワーク参照1. Each table row is keyed by year, prefecture and insurer through CHKKEY,
' so a later matching column with the same key overwrites the earlier values. JISYFDW2 must be
' filled before the call, and dbj runs the SQL.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class FPDCLASSjH30

    '***********************************
    'データ設定（事業状況報告書（円単位）老人保健拠出金・介護拠出金内訳）
    '***********************************
    Public Function DJIY07025F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Returns False only when JISYFDW2 is Nothing. Every other normal exit reaches the True at
        ' the end, even when no column matched.
        DJIY07025F13 = False

        Try

            'データが無ければ終わる
            If JISYFDW2 Is Nothing Then
                DJIY07025F13 = False
                Exit Function
            End If


            'DB書込み用
            Dim sqlstr As String = ""

            '年度
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Row 0 holds the year as an offset from 2000. The first column whose year cell is
                ' Nothing or empty ends the scan, so columns after such a gap are never read.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' The year cell becomes a four-digit year followed by January 1: "19" gives 2019
                ' and then "20190101". Val reads only leading digits and gives 0 for text, so a
                ' non-numeric cell yields 2000.
                Dim wdatetime As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' wNENDO is the parsed date's default string form, which depends on the current
                ' culture. The range test below compares it with g開始年度 and g終了年度 as text, not as
                ' dates, so the bounds need that same string form.
                Dim wNENDO As String = CStr(DateTime.Parse(wdatetime.Substring(0, 4) & "/" & wdatetime.Substring(4, 2) & "/" & wdatetime.Substring(6, 2)))

                ' Row 7 selects the form and row 3 the record code. Only record 01 columns cause a
                ' write; records 02 to 08 are fetched below as details of that column.
                If JISYFDW2(7, i) = "Y07025F" And JISYFDW2(3, i) = "01" And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then
                    ' The TCD that is written comes from the parameter, not from row 1 of the
                    ' array. Row 1 is used only in the lookups below.
                    Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim wDIV As String = "00"
                    ' For example, 2019, "13" and "005" give "20190000001300500". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    Dim wCHKK As String = DateTime.Parse(wNENDO).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Int32.Parse(wDIV).ToString("00")


                    ' A column is written only when ワーク有 returns True for its insurer code against
                    ' 保険者マスタ with the filter SEL=1. Otherwise the column is skipped without any
                    ' message.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then

                        'データ項目
                        Dim w102Rec1 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07025F AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim w102Rec11 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07025F AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim w102Rec2 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07025F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim w102Rec3 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07025F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The update runs first. Because its WHERE clause matches on CHKKEY, a row
                        ' that already has this key gets all the listed columns replaced.
                        sqlstr = ""
                        sqlstr &= "UPDATE JISY08F22A"
                        sqlstr &= "   SET "
                        sqlstr &= "NENDO = '" & wNENDO & "'"
                        sqlstr &= ",TUKI = null"
                        sqlstr &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD goes in unquoted as a zero-padded number such as 005, and DIV as the
                        ' literal 00.
                        sqlstr &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        sqlstr &= ",DIV = 00"
                        sqlstr &= ",CHKKEY = '" & wCHKK.Replace("'", "''") & "'"

                        ' Row 78 is divided by 100000000 and stored as the ratio; for example,
                        ' 50000000 becomes 0.5.
                        sqlstr &= ",J0151 = " & (Val(JISYFDW2(78, i)) / 100000000)  '}按分割合

                        ' REC=02 and REC=04 use fields 20 to 27, eight amounts each. Val turns
                        ' empty or non-numeric fields into 0. An array shorter than 28 raises an
                        ' error, which the Catch wraps.
                        sqlstr &= ",J1501 = " & Val(w102Rec1(20))   '}老人保健拠出金
                        sqlstr &= ",J1502 = " & Val(w102Rec1(21))   '}出産育児一時金
                        sqlstr &= ",J1503 = " & Val(w102Rec1(22))   '}療養給付費等負担金
                        sqlstr &= ",J1504 = " & Val(w102Rec1(23))   '}財政調整交付金
                        sqlstr &= ",J1505 = " & Val(w102Rec1(24))   '}特定健康診査等負担金
                        sqlstr &= ",J1506 = " & Val(w102Rec1(25))   '}保険財政共同安定化事業負担金
                        sqlstr &= ",J1508 = " & Val(w102Rec1(26))   '}療養給付費等負担金
                        sqlstr &= ",J1509 = " & Val(w102Rec1(27))   '}その他

                        sqlstr &= ",J2501 = " & Val(w102Rec11(20))  '}老人保健拠出金
                        sqlstr &= ",J2502 = " & Val(w102Rec11(21))  '}出産育児一時金
                        sqlstr &= ",J2503 = " & Val(w102Rec11(22))  '}療養給付費等負担金
                        sqlstr &= ",J2504 = " & Val(w102Rec11(23))  '}財政調整交付金
                        sqlstr &= ",J2505 = " & Val(w102Rec11(24))  '}特定健康診査等負担金
                        sqlstr &= ",J2506 = " & Val(w102Rec11(25))  '}保険財政共同安定化事業負担金
                        sqlstr &= ",J2508 = " & Val(w102Rec11(26))  '}療養給付費等負担金
                        sqlstr &= ",J2509 = " & Val(w102Rec11(27))  '}その他

                        ' REC=06 and REC=08 start two fields earlier, at 18 to 24, and carry seven
                        ' amounts. They have no 特定健康診査等負担金 column, so their 05 column holds
                        ' 保険財政共同安定化事業負担金 and there is no 06 column.
                        sqlstr &= ",J3501 = " & Val(w102Rec2(18))   '}老人保健拠出金
                        sqlstr &= ",J3502 = " & Val(w102Rec2(19))   '}出産育児一時金
                        sqlstr &= ",J3503 = " & Val(w102Rec2(20))   '}療養給付費等負担金
                        sqlstr &= ",J3504 = " & Val(w102Rec2(21))   '}財政調整交付金
                        sqlstr &= ",J3505 = " & Val(w102Rec2(22))   '}保険財政共同安定化事業負担金
                        sqlstr &= ",J3508 = " & Val(w102Rec2(23))   '}療養給付費等負担金
                        sqlstr &= ",J3509 = " & Val(w102Rec2(24))   '}その他

                        sqlstr &= ",J4501 = " & Val(w102Rec3(18))   '}老人保健拠出金
                        sqlstr &= ",J4502 = " & Val(w102Rec3(19))   '}出産育児一時金
                        sqlstr &= ",J4503 = " & Val(w102Rec3(20))   '}療養給付費等負担金
                        sqlstr &= ",J4504 = " & Val(w102Rec3(21))   '}財政調整交付金
                        sqlstr &= ",J4505 = " & Val(w102Rec3(22))   '}保険財政共同安定化事業負担金
                        sqlstr &= ",J4508 = " & Val(w102Rec3(23))   '}療養給付費等負担金
                        sqlstr &= ",J4509 = " & Val(w102Rec3(24))   '}その他

                        ' Every write resets SEL to 0 and sets CDATE to today's date in its
                        ' default text form.
                        sqlstr &= ",SEL = 0"

                        sqlstr &= ",CDATE = '" & Date.Today & "'"
                        sqlstr &= " WHERE "

                        sqlstr &= "CHKKEY = '" & wCHKK.Replace("'", "''") & "'"

                        ' The update's result decides the branch. A result of zero or less leads
                        ' to an insert with the same values, so the value list below must stay in
                        ' the same order as the column list.
                        If dbj.ExecuteSql5(sqlstr) <= 0 Then

                            sqlstr = ""
                            sqlstr &= "Insert Into JISY08F22A"
                            sqlstr &= "  ("
                            sqlstr &= "NENDO"
                            sqlstr &= ",TUKI"
                            sqlstr &= ",TCD"
                            sqlstr &= ",HCD"
                            sqlstr &= ",DIV"
                            sqlstr &= ",CHKKEY"
                            sqlstr &= ",J0151"

                            sqlstr &= ",J1501"
                            sqlstr &= ",J1502"
                            sqlstr &= ",J1503"
                            sqlstr &= ",J1504"
                            sqlstr &= ",J1505"
                            sqlstr &= ",J1506"
                            sqlstr &= ",J1508"
                            sqlstr &= ",J1509"
                            sqlstr &= ",J2501"
                            sqlstr &= ",J2502"
                            sqlstr &= ",J2503"
                            sqlstr &= ",J2504"
                            sqlstr &= ",J2505"
                            sqlstr &= ",J2506"
                            sqlstr &= ",J2508"
                            sqlstr &= ",J2509"
                            sqlstr &= ",J3501"
                            sqlstr &= ",J3502"
                            sqlstr &= ",J3503"
                            sqlstr &= ",J3504"
                            sqlstr &= ",J3505"
                            sqlstr &= ",J3508"
                            sqlstr &= ",J3509"
                            sqlstr &= ",J4501"
                            sqlstr &= ",J4502"
                            sqlstr &= ",J4503"
                            sqlstr &= ",J4504"
                            sqlstr &= ",J4505"
                            sqlstr &= ",J4508"
                            sqlstr &= ",J4509"

                            sqlstr &= ",SEL"
                            sqlstr &= ",CDATE"
                            sqlstr &= ") Values  ("
                            ' Each value matches the SET clause one for one: TUKI is null and SEL
                            ' is 0, as in the update.
                            sqlstr &= " '" & wNENDO & "'"
                            sqlstr &= ", null"
                            sqlstr &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sqlstr &= "," & Val(JISYFDW2(2, i)).ToString("000")
                            sqlstr &= "," & "00"
                            sqlstr &= ",'" & wCHKK.Replace("'", "''") & "'"
                            sqlstr &= "," & (Val(JISYFDW2(78, i)) / 100000000)  '}按分割合

                            sqlstr &= "," & Val(w102Rec1(20))   '}老人保健拠出金
                            sqlstr &= "," & Val(w102Rec1(21))   '}出産育児一時金
                            sqlstr &= "," & Val(w102Rec1(22))   '}療養給付費等負担金
                            sqlstr &= "," & Val(w102Rec1(23))   '}財政調整交付金
                            sqlstr &= "," & Val(w102Rec1(24))   '}特定健康診査等負担金
                            sqlstr &= "," & Val(w102Rec1(25))   '}保険財政共同安定化事業負担金
                            sqlstr &= "," & Val(w102Rec1(26))   '}療養給付費等負担金
                            sqlstr &= "," & Val(w102Rec1(27))   '}その他

                            sqlstr &= "," & Val(w102Rec11(20))  '}老人保健拠出金
                            sqlstr &= "," & Val(w102Rec11(21))  '}出産育児一時金
                            sqlstr &= "," & Val(w102Rec11(22))  '}療養給付費等負担金
                            sqlstr &= "," & Val(w102Rec11(23))  '}財政調整交付金
                            sqlstr &= "," & Val(w102Rec11(24))  '}特定健康診査等負担金
                            sqlstr &= "," & Val(w102Rec11(25))  '}保険財政共同安定化事業負担金
                            sqlstr &= "," & Val(w102Rec11(26))  '}療養給付費等負担金
                            sqlstr &= "," & Val(w102Rec11(27))  '}その他

                            sqlstr &= "," & Val(w102Rec2(18))   '}老人保健拠出金
                            sqlstr &= "," & Val(w102Rec2(19))   '}出産育児一時金
                            sqlstr &= "," & Val(w102Rec2(20))   '}療養給付費等負担金
                            sqlstr &= "," & Val(w102Rec2(21))   '}財政調整交付金
                            sqlstr &= "," & Val(w102Rec2(22))   '}保険財政共同安定化事業負担金
                            sqlstr &= "," & Val(w102Rec2(23))   '}療養給付費等負担金
                            sqlstr &= "," & Val(w102Rec2(24))   '}その他

                            sqlstr &= "," & Val(w102Rec3(18))   '}老人保健拠出金
                            sqlstr &= "," & Val(w102Rec3(19))   '}出産育児一時金
                            sqlstr &= "," & Val(w102Rec3(20))   '}療養給付費等負担金
                            sqlstr &= "," & Val(w102Rec3(21))   '}財政調整交付金
                            sqlstr &= "," & Val(w102Rec3(22))   '}保険財政共同安定化事業負担金
                            sqlstr &= "," & Val(w102Rec3(23))   '}療養給付費等負担金
                            sqlstr &= "," & Val(w102Rec3(24))   '}その他

                            sqlstr &= "," & "0"
                            sqlstr &= ", '" & Date.Today & "'"
                            sqlstr &= ")"

                            ' The insert's return value is not used. The loop moves on to the next
                            ' column either way.
                            dbj.ExecuteSql5(sqlstr)

                        End If

                    End If

                End If

            Next i

        Catch ex As Exception
            ' Any error, including a failed SQL call or a short lookup array, is rethrown with the
            ' function name prefixed and the original kept as the inner exception. Rows already
            ' written by earlier iterations stay in the table.
            Throw New Exception("DJIY07025F13 " & ex.Message, ex)
        End Try

        ' Reached when the scan ends, either after the last column or at the first empty year
        ' cell.
        DJIY07025F13 = True


    End Function
End Class
