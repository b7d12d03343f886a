' Checks sub-table figures for Form 5-1 and records the results. It reads rows of JISY061 for the
' current year and prefecture. For each row it appends one record to the class array HJERRW,
' holding the row's keys, ten check codes, each check's left-hand value, the sum it must equal,
' and a ○/× mark for whether they match. HJERRW and its counter OUTCNT are class members, so
' records from earlier calls stay and new ones are added after them. The query runs through
' dbj.ExecuteSql2, and any failure is rethrown with the function name prefixed.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' g選択 chooses the insurer filter. With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are checked.
    ''' With 1, it checks every insurer whose SEL is 1 in 保険者マスタ. Any other value matches no rows.
    ''' </summary>
    Function J0501HCHK(ByVal g選択 As Integer) As Boolean
        Dim cmd As OdbcDataReader = Nothing
        Dim SQLs As String = ""
        SQLs = ""
        SQLs = "SELECT "
        SQLs += " tb1.NENDO As tb1_NENDO"
        SQLs += ", tb1.TUKI As tb1_TUKI"
        SQLs += ", tb1.TCD As tb1_TCD"
        SQLs += ", tb1.HCD As tb1_HCD"
        SQLs += ", tb1.J0012 As tb1_J0012"
        SQLs += ", tb1.J0032 As tb1_J0032"
        SQLs += ", tb1.J0072 As tb1_J0072"
        SQLs += ", tb1.J0092 As tb1_J0092"
        SQLs += ", tb1.J0022 As tb1_J0022"
        SQLs += ", tb1.J0042 As tb1_J0042"
        SQLs += ", tb1.J0082 As tb1_J0082"
        SQLs += ", tb1.J0102 As tb1_J0102"
        SQLs += ", tb1.J0011 As tb1_J0011"
        SQLs += ", tb1.J0013 As tb1_J0013"
        SQLs += ", tb1.J0016 As tb1_J0016"
        SQLs += ", tb1.J0021 As tb1_J0021"
        SQLs += ", tb1.J0023 As tb1_J0023"
        SQLs += ", tb1.J0026 As tb1_J0026"
        SQLs += ", tb1.J0051 As tb1_J0051"
        SQLs += ", tb1.J0052 As tb1_J0052"
        SQLs += ", tb1.J0053 As tb1_J0053"
        SQLs += ", tb1.J0056 As tb1_J0056"
        SQLs += ", tb1.J0061 As tb1_J0061"
        SQLs += ", tb1.J0062 As tb1_J0062"
        SQLs += ", tb1.J0063 As tb1_J0063"
        SQLs += ", tb1.J0066 As tb1_J0066"
        SQLs += ", tb1.J0111 As tb1_J0111"
        SQLs += ", tb1.J0112 As tb1_J0112"
        SQLs += ", tb1.J0113 As tb1_J0113"
        SQLs += ", tb1.J0114 As tb1_J0114"
        SQLs += ", tb1.J0115 As tb1_J0115"
        SQLs += ", tb1.J0121 As tb1_J0121"
        SQLs += ", tb1.J0122 As tb1_J0122"
        SQLs += ", tb1.J0123 As tb1_J0123"
        SQLs += ", tb1.J0124 As tb1_J0124"
        SQLs += ", tb1.J0125 As tb1_J0125"
        SQLs += ", tb1.J0151 As tb1_J0151"
        SQLs += ", tb1.J0152 As tb1_J0152"
        SQLs += ", tb1.J0153 As tb1_J0153"
        SQLs += ", tb1.J0154 As tb1_J0154"
        SQLs += ", tb1.J0155 As tb1_J0155"
        SQLs += ", tb1.J0161 As tb1_J0161"
        SQLs += ", tb1.J0162 As tb1_J0162"
        SQLs += ", tb1.J0163 As tb1_J0163"
        SQLs += ", tb1.J0164 As tb1_J0164"
        SQLs += ", tb1.J0165 As tb1_J0165"
        SQLs += " FROM JISY061 As tb1 "
        ' The values are written straight into the SQL text: NENDO is quoted as a string, while
        ' TCD and HCD are numeric. AND binds tighter than OR, so the filter reads (HCD=x AND
        ' g選択=0) OR (SEL=1 AND g選択=1). For example, with g選択=1 the first branch becomes 1=0 and is
        ' false. The HCD range 300 to 887 and DIV=01 apply to both branches.
        SQLs += " where tb1.NENDO='" & Me.gﾈﾝﾄﾞ & "' AND tb1.TCD=" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=01 "
        J0501HCHK = False
        Try
            '------------------------------------------------------------------------------------
            cmd = dbj.ExecuteSql2(SQLs)
            ' If no rows match, nothing is appended, and the function still returns True.
            If cmd.HasRows = True Then
                Do While cmd.Read
                    Dim I1 As Date = CDate(cmd("tb1_NENDO"))
                    Me.OUTCNT += 1
                    ' ReDim Preserve may only resize the last dimension. So each record is a
                    ' column indexed by OUTCNT, and indexes 0 to 400 are its fields. Changing the
                    ' first bound here would make Preserve throw.
                    ReDim Preserve Me.HJERRW(400, Me.OUTCNT)
                    Me.HJERRW(0, Me.OUTCNT) = cmd("tb1_NENDO") '年度
                    ' Only the month is checked for DBNull, and a null month is stored as an empty
                    ' string. No other column gets this treatment.
                    If Not IsDBNull(cmd("tb1_TUKI")) Then Me.HJERRW(1, Me.OUTCNT) = cmd("tb1_TUKI") Else Me.HJERRW(1, Me.OUTCNT) = "" '月
                    Me.HJERRW(2, Me.OUTCNT) = cmd("tb1_TCD") '都道府県
                    Me.HJERRW(3, Me.OUTCNT) = cmd("tb1_HCD") '保険者
                    Me.HJERRW(4, Me.OUTCNT) = 11
                    Me.HJERRW(5, Me.OUTCNT) = "様式第５－１（補助表）"
                    'チェック1
                    Me.HJERRW(6, Me.OUTCNT) = "EJ51201"
                    ' Each check k (0 for the first, 9 for the last) uses four slots spaced 80
                    ' apart. The code goes in 6+k, the left value in 86+k, the computed value in
                    ' 166+k and the mark in 246+k. For example, the last check uses 15, 95, 175
                    ' and 255. Values are formatted with "#,0", so 1234567 is shown as
                    ' "1,234,567".
                    Me.HJERRW(86, Me.OUTCNT) = Val(cmd("tb1_J0012") + 0).ToString("#,0") 'チェック1a
                    ' The first two checks are balance checks: the first value plus the third,
                    ' minus the second. For example, J0032=400, J0072=100 and J0092=200 give 500.
                    Me.HJERRW(166, Me.OUTCNT) = Val(cmd("tb1_J0032") - cmd("tb1_J0072") + cmd("tb1_J0092") + 0).ToString("#,0") 'チェック1b
                    ' The comparison uses the raw values, not the formatted text. So 10.4 against
                    ' 10 shows "10" on both sides yet is marked ×.
                    Me.HJERRW(246, Me.OUTCNT) = If((cmd("tb1_J0012") + 0) = (cmd("tb1_J0032") - cmd("tb1_J0072") + cmd("tb1_J0092") + 0), "○", "×") 'チェック1c
                    'チェック2
                    Me.HJERRW(7, Me.OUTCNT) = "EJ51202"
                    Me.HJERRW(87, Me.OUTCNT) = Val(cmd("tb1_J0022") + 0).ToString("#,0") 'チェック2a
                    Me.HJERRW(167, Me.OUTCNT) = Val(cmd("tb1_J0042") - cmd("tb1_J0082") + cmd("tb1_J0102") + 0).ToString("#,0") 'チェック2b
                    Me.HJERRW(247, Me.OUTCNT) = If((cmd("tb1_J0022") + 0) = (cmd("tb1_J0042") - cmd("tb1_J0082") + cmd("tb1_J0102") + 0), "○", "×") 'チェック2c
                    'チェック3
                    Me.HJERRW(8, Me.OUTCNT) = "EJ51203"
                    Me.HJERRW(88, Me.OUTCNT) = Val(cmd("tb1_J0011") + 0).ToString("#,0") 'チェック3a
                    ' From here on, each check tests that a total equals the sum of its parts.
                    ' This one has three parts, for example 300 = 100 + 150 + 50.
                    Me.HJERRW(168, Me.OUTCNT) = Val(cmd("tb1_J0012") + cmd("tb1_J0013") + cmd("tb1_J0016") + 0).ToString("#,0") 'チェック3b
                    Me.HJERRW(248, Me.OUTCNT) = If((cmd("tb1_J0011") + 0) = (cmd("tb1_J0012") + cmd("tb1_J0013") + cmd("tb1_J0016") + 0), "○", "×") 'チェック3c
                    'チェック12
                    Me.HJERRW(9, Me.OUTCNT) = "EJ51212"
                    Me.HJERRW(89, Me.OUTCNT) = Val(cmd("tb1_J0021") + 0).ToString("#,0") 'チェック12a
                    Me.HJERRW(169, Me.OUTCNT) = Val(cmd("tb1_J0022") + cmd("tb1_J0023") + cmd("tb1_J0026") + 0).ToString("#,0") 'チェック12b
                    Me.HJERRW(249, Me.OUTCNT) = If((cmd("tb1_J0021") + 0) = (cmd("tb1_J0022") + cmd("tb1_J0023") + cmd("tb1_J0026") + 0), "○", "×") 'チェック12c
                    'チェック13
                    Me.HJERRW(10, Me.OUTCNT) = "EJ51213"
                    Me.HJERRW(90, Me.OUTCNT) = Val(cmd("tb1_J0051") + 0).ToString("#,0") 'チェック13a
                    Me.HJERRW(170, Me.OUTCNT) = Val(cmd("tb1_J0052") + cmd("tb1_J0053") + cmd("tb1_J0056") + 0).ToString("#,0") 'チェック13b
                    Me.HJERRW(250, Me.OUTCNT) = If((cmd("tb1_J0051") + 0) = (cmd("tb1_J0052") + cmd("tb1_J0053") + cmd("tb1_J0056") + 0), "○", "×") 'チェック13c
                    'チェック14
                    Me.HJERRW(11, Me.OUTCNT) = "EJ51214"
                    Me.HJERRW(91, Me.OUTCNT) = Val(cmd("tb1_J0061") + 0).ToString("#,0") 'チェック14a
                    Me.HJERRW(171, Me.OUTCNT) = Val(cmd("tb1_J0062") + cmd("tb1_J0063") + cmd("tb1_J0066") + 0).ToString("#,0") 'チェック14b
                    Me.HJERRW(251, Me.OUTCNT) = If((cmd("tb1_J0061") + 0) = (cmd("tb1_J0062") + cmd("tb1_J0063") + cmd("tb1_J0066") + 0), "○", "×") 'チェック14c
                    'チェック15
                    Me.HJERRW(12, Me.OUTCNT) = "EJ51215"
                    Me.HJERRW(92, Me.OUTCNT) = Val(cmd("tb1_J0111") + 0).ToString("#,0") 'チェック15a
                    ' The last four checks each add four parts instead of three.
                    Me.HJERRW(172, Me.OUTCNT) = Val(cmd("tb1_J0112") + cmd("tb1_J0113") + cmd("tb1_J0114") + cmd("tb1_J0115") + 0).ToString("#,0") 'チェック15b
                    Me.HJERRW(252, Me.OUTCNT) = If((cmd("tb1_J0111") + 0) = (cmd("tb1_J0112") + cmd("tb1_J0113") + cmd("tb1_J0114") + cmd("tb1_J0115") + 0), "○", "×") 'チェック15c
                    'チェック16
                    Me.HJERRW(13, Me.OUTCNT) = "EJ51216"
                    Me.HJERRW(93, Me.OUTCNT) = Val(cmd("tb1_J0121") + 0).ToString("#,0") 'チェック16a
                    Me.HJERRW(173, Me.OUTCNT) = Val(cmd("tb1_J0122") + cmd("tb1_J0123") + cmd("tb1_J0124") + cmd("tb1_J0125") + 0).ToString("#,0") 'チェック16b
                    Me.HJERRW(253, Me.OUTCNT) = If((cmd("tb1_J0121") + 0) = (cmd("tb1_J0122") + cmd("tb1_J0123") + cmd("tb1_J0124") + cmd("tb1_J0125") + 0), "○", "×") 'チェック16c
                    'チェック17
                    Me.HJERRW(14, Me.OUTCNT) = "EJ51217"
                    Me.HJERRW(94, Me.OUTCNT) = Val(cmd("tb1_J0151") + 0).ToString("#,0") 'チェック17a
                    Me.HJERRW(174, Me.OUTCNT) = Val(cmd("tb1_J0152") + cmd("tb1_J0153") + cmd("tb1_J0154") + cmd("tb1_J0155") + 0).ToString("#,0") 'チェック17b
                    Me.HJERRW(254, Me.OUTCNT) = If((cmd("tb1_J0151") + 0) = (cmd("tb1_J0152") + cmd("tb1_J0153") + cmd("tb1_J0154") + cmd("tb1_J0155") + 0), "○", "×") 'チェック17c
                    'チェック18
                    Me.HJERRW(15, Me.OUTCNT) = "EJ51218"
                    Me.HJERRW(95, Me.OUTCNT) = Val(cmd("tb1_J0161") + 0).ToString("#,0") 'チェック18a
                    Me.HJERRW(175, Me.OUTCNT) = Val(cmd("tb1_J0162") + cmd("tb1_J0163") + cmd("tb1_J0164") + cmd("tb1_J0165") + 0).ToString("#,0") 'チェック18b
                    Me.HJERRW(255, Me.OUTCNT) = If((cmd("tb1_J0161") + 0) = (cmd("tb1_J0162") + cmd("tb1_J0163") + cmd("tb1_J0164") + cmd("tb1_J0165") + 0), "○", "×") 'チェック18c

                Loop
            End If
            ' Clearing cmd after disposing it stops Finally from disposing it a second time.
            ' Finally then disposes the reader only when an exception skipped these lines.
            cmd.Dispose()
            cmd = Nothing
            '------------------------------------------------------------------------------------
        Catch ex As Exception
            ' The original exception is kept as the inner exception, so the caller still sees the
            ' database or conversion error behind the prefixed message.
            Throw New Exception("J0501HCHK " + ex.Message, ex)
        Finally
            If cmd IsNot Nothing Then
                cmd.Dispose()
                cmd = Nothing
            End If
        End Try

        ' This is reached only when no exception occurred, because Catch always rethrows.
        J0501HCHK = True
        Exit Function
    End Function

End Class 'ClsCheck
