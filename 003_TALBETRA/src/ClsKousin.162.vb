' Recalculates the derived subsidy columns of the JISY08F221 rows for the current year and
' prefecture, and writes them back one row at a time. Rows are read through db.ExecuteSql2. For
' each row, a base rate and an adjustment rate are looked up with Refer2, a chain of rounded
' amounts is computed, and an UPDATE keyed on PKSEQ is issued. The code relies on Option Strict
' Off, because formatted strings and reader values are assigned to Decimal and Date variables by
' implicit conversion.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses which insurers are selected: 0 keeps only the global insurer code, and 1
    ''' keeps every insurer whose 保険者マスタ.SEL is 1. The function returns True after all rows are
    ''' processed, and any failure is rethrown.
    ''' </summary>
    Public Function J07021F更1(gikbn1 As Integer) As Boolean
        Dim rs As Odbc.OdbcDataReader = Nothing

        J07021F更1 = False
        Dim sql As String = "select "

        '基金
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"            '内部SEQ
        sql = sql & ",tb1.NENDO as tb1_NENDO"            '年度
        sql = sql & ",tb1.TUKI as tb1_TUKI"              '月
        sql = sql & ",tb1.TCD as tb1_TCD"                '都道府県コード
        sql = sql & ",tb1.HCD as tb1_HCD"                '保険者コード
        sql = sql & ",tb1.DIV as tb1_DIV"                '区分DIV
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"          'チェックキー

        sql = sql & ",tb1.J0001 as tb1_J0001"            '事業コード
        sql = sql & ",tb1.J0002 as tb1_J0002"            '大
        sql = sql & ",tb1.J0003 as tb1_J0003"            '中
        sql = sql & ",tb1.J0004 as tb1_J0004"            '小 
        sql = sql & ",tb1.J0010 as tb1_J0010"            '事業名
        sql = sql & ",tb1.J0011 as tb1_J0011"            '会計年度内所要見込み額
        sql = sql & ",tb1.J0012 as tb1_J0012"            '国庫補助金等特別対策補助金
        sql = sql & ",tb1.J0013 as tb1_J0013"            '国庫補助金等特別対策補助金対象事業
        sql = sql & ",tb1.J0014 as tb1_J0014"            '国庫補助金等特別対策補助金返還額
        sql = sql & ",tb1.J0015 as tb1_J0015"            'うち平成１２年度発生保険者機能強化推進補助金
        sql = sql & ",tb1.J0016 as tb1_J0016"            '精算額
        sql = sql & ",tb1.J0017 as tb1_J0017"            '特別調整率
        sql = sql & ",tb1.J0018 as tb1_J0018"            '推進支援補助金概算交付額
        sql = sql & ",tb1.J0019 as tb1_J0019"            '実績額

        '取得条件
        sql = sql & " from JISY08F221 as tb1"
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "       '年度
        sql = sql & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "  '都道府県コード
        ' gikbn1 is inlined as a literal, so each branch tests a constant. With gikbn1 = 1, the
        ' first branch becomes "1 = 0" and only the SEL branch can match.
        sql = sql & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString() & " = 0)"
        sql = sql & " or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "    '抽出区分１
        sql = sql & " and " & " tb1.HCD between 001 and 887 "    '保険者コード

        Try

            'SQL文の実行
            rs = db.ExecuteSql2(sql)

            ' With no matching rows, nothing is updated but the function still returns True.
            If rs.HasRows Then

                While rs.Read

                    Dim u_NENDO As Date = rs("tb1_NENDO")                         '年度
                    Dim u_HCD As Decimal = rs("tb1_HCD")                     '保険者コード
                    Dim u_J0001 As String = If(IsDBNull(rs("tb1_J0001")), "", rs("tb1_J0001"))       '事業コード
                    ' Only J0001 is checked for DBNull, so a null in any of these amount columns
                    ' fails conversion and is rethrown through the Catch.
                    Dim u_J0011 As Decimal = rs("tb1_J0011")                       '会計年度内所要見込み額
                    Dim u_J0012 As Decimal = rs("tb1_J0012")                       '国庫補助金等特別対策補助金
                    Dim u_J0014 As Decimal = rs("tb1_J0014")                       '国庫補助金等特別対策補助金返還額
                    Dim u_J0015 As Decimal = rs("tb1_J0015")                       'うち平成１２年度発生保険者機能強化推進補助金
                    Dim u_J0016 As Decimal = rs("tb1_J0016")                       '精算額

                    ' Codes 1–299 read the 基礎率 rate for 区分コード 09, and codes 300–887 read it for
                    ' 区分コード 13.
                    Dim u_率 As Decimal = If(u_HCD >= 1 And u_HCD <= 299, Refer2("基礎率", "率", "年度 = '" & u_NENDO & "' And 区分コード = 09", ""),
                                             If(u_HCD >= 300 And u_HCD <= 887, Refer2("基礎率", "率", "年度 = '" & u_NENDO & "' And 区分コード = 13", ""), 0))

                    Dim u_調整率 As Decimal = Refer2("附表事業名", "調整率", "NENDO = '" & u_NENDO & "' And 区分 = 2 And CD = '" & u_J0001.Replace("'", "''") & "'", "")

                    '推進支援補助金概算交付額
                    Dim u_推進支援補助金概算交付額 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((u_J0011 - u_J0014) * u_調整率, 0, 1))

                    '８／１０（定率補助分）計算フェーズ２仕様追加
                    Dim u_推進定率 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(u_推進支援補助金概算交付額 * 8 / 10, 0, 1))

                    ' Each amount is rounded with cm.Round, formatted with thousands separators,
                    ' then converted back to Decimal. For example, with J0011 1,000,000, J0014
                    ' 200,000 and 調整率 0.5, the estimated grant is 400,000 and the fixed part is
                    ' 320,000.
                    Dim u_推進支援上限分 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(u_推進支援補助金概算交付額 * u_率, 0, 1))
                    ' The estimate is the fixed 8/10 part plus the part scaled by the base rate.
                    Dim u_推進支援概算交付額 As Decimal = u_推進定率 + u_推進支援上限分

                    '推進支援補助金額
                    Dim u_推進支援補助金額 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((u_J0011 - u_J0014) * 8 / 10, 0, 1) + u_J0016)

                    '推進支援補助金率
                    Dim u_推進支援補助金率 As Decimal
                    ' A net amount of zero gives a rate of 0 instead of dividing by zero. For
                    ' example, with a net of 800,000 and J0016 of 10,000, the grant is 650,000 and
                    ' the rate is 0.8125.
                    u_推進支援補助金率 = If(u_J0011 - u_J0014 = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(u_推進支援補助金額 / (u_J0011 - u_J0014), 8, 0)))

                    '推進支援補助金額
                    Dim u_K5 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(u_推進支援補助金率 * u_推進支援補助金概算交付額, 0, 1))

                    'K6（推進支援補助金額・実績額）
                    Dim u_K6 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(u_J0012 * u_調整率, 0, 1))

                    '実績額

                    Dim u_実績額 As Decimal = If(rs("tb1_DIV") >= 1 And rs("tb1_DIV") <= 15, u_推進支援概算交付額,
                                                 If(rs("tb1_DIV") >= 16 And rs("tb1_DIV") <= 30, u_K5, u_K6))

                    Dim J07021FSQL As String = "UPDATE JISY08F221 SET "
                    J07021FSQL = J07021FSQL & " J0001 =  '" & u_J0001.Replace("'", "''") & "'"
                    ' An empty code blanks the three sub-codes. Otherwise "010203" splits into
                    ' "01", "02" and "03", and a code shorter than six characters makes Substring
                    ' throw.
                    If u_J0001 = "" Then
                        J07021FSQL = J07021FSQL & ",J0002 =  ''"
                        J07021FSQL = J07021FSQL & ",J0003 =  ''"
                        J07021FSQL = J07021FSQL & ",J0004 =  ''"
                    Else
                        J07021FSQL = J07021FSQL & ",J0002 =  '" & u_J0001.Substring(0, 2).Replace("'", "''") & "'"
                        J07021FSQL = J07021FSQL & ",J0003 =  '" & u_J0001.Substring(2, 2).Replace("'", "''") & "'"
                        J07021FSQL = J07021FSQL & ",J0004 =  '" & u_J0001.Substring(4, 2).Replace("'", "''") & "'"
                    End If


                    ' Convert.ToString turns a Nothing or DBNull lookup result into empty text
                    ' before quotes are doubled.
                    J07021FSQL = J07021FSQL & ",J0010 =  '" & Convert.ToString(Refer("附表事業名", "中名称", "NENDO = '" & u_NENDO & "' And 区分 = 2 And CD = '" & u_J0001.Replace("'", "''") & "'", "")).Replace("'", "''") & "'"
                    ' J0013 is J0011 minus J0012, J0014 and J0015.
                    J07021FSQL = J07021FSQL & ",J0013 =  " & (u_J0011 - u_J0012 - u_J0014 - u_J0015)
                    J07021FSQL = J07021FSQL & ",J0017 =  " & u_調整率
                    J07021FSQL = J07021FSQL & ",J0018 =  " & u_推進支援補助金概算交付額
                    ' DIV 1–15 stores the estimate sum, DIV 16–30 stores K5, and any other DIV
                    ' stores K6.
                    J07021FSQL = J07021FSQL & ",J0019 =  " & u_実績額

                    ' Each update targets a single row by PKSEQ and runs while the reader is still
                    ' open.
                    J07021FSQL += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    'SQL文の実行
                    db.ExecuteSql(J07021FSQL)

                End While

            End If

            J07021F更1 = True

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner one.
            Throw New Exception("J07021F更1 " & ex.Message, ex)
        Finally
            ' rs is still Nothing if ExecuteSql2 threw before returning a reader.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

    End Function


End Class
