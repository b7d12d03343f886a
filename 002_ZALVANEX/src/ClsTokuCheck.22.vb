' Runs monthly consistency checks on three report tables and appends one result row per matching
' record to the shared two-dimensional array GETUERRW, with the shared counter OUTCNT as the row
' index. Each method builds a SQL query from the shared month, prefecture and insurer fields and
' runs it through dbj.ExecuteSql2. It then copies the identifying columns and writes each checked
' value pair with a verdict of "○" or "△". The methods depend only on the shared state, so callers
' can run them in any order, and each call appends after the rows already stored.
Partial Public Class ClsTokuCheck

    ''' <summary>
    ''' Checks that G0F259 equals G0F260 in GETUF02. It appends a row for every record found,
    ''' whatever the verdict, so zero matching records add nothing.
    ''' </summary>
    Public Function CHKGF12_3(ByVal g選択 As Integer) As Boolean
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = ""
        sql += "SELECT "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TUKI As tb1_TUKI"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.G0F259 As tb1_G0F259"
        sql += ", tb1.G0F260 As tb1_G0F260"
        sql += " FROM GETUF02 As tb1 "

        ' g選択 is written into the SQL as a literal. With 0 the clause becomes "(0=0 AND HCD=x) OR
        ' (0=1 AND ...)", which keeps the one insurer in the shared insurer field. With 1 it keeps
        ' every insurer whose 保険者マスタ row has SEL=1. Any other value matches no rows.
        sql += " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ("
        sql += "(" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        sql += " OR "
        sql += "(" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)"
        sql += ") "

        CHKGF12_3 = False
        Try

            myReader = dbj.ExecuteSql2(sql)   '2023.12.3

            If myReader.HasRows Then
                Do While myReader.Read
                    Dim NENDO As Date = myReader("tb1_NENDO")
                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension, so the 0..400 column
                    ' range stays fixed while the row dimension grows by one for each record.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    GETUERRW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yyyy/MM/dd") 'データ年月
                    If IsDBNull(myReader("tb1_TUKI")) = False Then
                        GETUERRW(1, OUTCNT) = Date.Parse(myReader("tb1_TUKI")).ToString("yyyy/MM/dd") '抽出年月
                    Else
                        GETUERRW(1, OUTCNT) = "" '抽出年月
                    End If
                    GETUERRW(2, OUTCNT) = myReader("tb1_TCD")            '都道府県コード
                    GETUERRW(3, OUTCNT) = myReader("tb1_HCD")            '保険者コード
                    GETUERRW(4, OUTCNT) = 61                             'ｴﾗｰNo
                    GETUERRW(5, OUTCNT) = "事業月報Ｆ表（１）"           '申請書
                    ' Result columns sit in bands 84 wide: the item name is at 6, the first value
                    ' at 90 (6+84), the second value at 174 and the verdict at 258. The next check
                    ' in the same row moves every column by one.
                    GETUERRW(6, OUTCNT) = ""                             '項目名
                    '集計でチェックされたExcel内の転記先は下から-1引いてます　項目名はタイトル
                    GETUERRW(89 + 1, OUTCNT) = Val(myReader("tb1_G0F259")).ToString("#,0")
                    GETUERRW(173 + 1, OUTCNT) = Val(myReader("tb1_G0F260")).ToString("#,0")
                    '一致
                    GETUERRW(257 + 1, OUTCNT) = If(myReader("tb1_G0F259") = myReader("tb1_G0F260"), "○", "△")
                Loop
            End If

            ' The reader is set to Nothing after disposal so the Finally block does not dispose it
            ' twice. If an exception is thrown before this point, Finally does the disposal.
            myReader.Dispose()
            myReader = Nothing

        Catch ex As Exception
            ' The exception is wrapped with the method name and rethrown, so a caller sees either
            ' True or an exception. The False assigned earlier is never returned.
            Throw New Exception("CHKGF12_3 " & ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        CHKGF12_3 = True
    End Function

    ''' <summary>
    ''' Runs the same equality check as CHKGF12_3, on G0F313 and G0F314 of GETUF03. It writes the
    ''' same error number and form label.
    ''' </summary>
    Public Function CHKGF13_3(ByVal g選択 As Integer) As Boolean
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = ""
        sql += "SELECT "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TUKI As tb1_TUKI"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.G0F313 As tb1_G0F313"
        sql += ", tb1.G0F314 As tb1_G0F314"
        sql += " FROM GETUF03 As tb1 "

        sql += " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ("
        sql += "(" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        sql += " OR "
        sql += "(" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)"
        sql += ") "
        CHKGF13_3 = False
        Try

            myReader = dbj.ExecuteSql2(sql)   '2023.12.3

            If myReader.HasRows Then
                Do While myReader.Read
                    Dim NENDO As Date = myReader("tb1_NENDO")
                    OUTCNT += 1
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    GETUERRW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yyyy/MM/dd") 'データ年月
                    If IsDBNull(myReader("tb1_TUKI")) = False Then
                        GETUERRW(1, OUTCNT) = Date.Parse(myReader("tb1_TUKI")).ToString("yyyy/MM/dd") '抽出年月
                    Else
                        GETUERRW(1, OUTCNT) = "" '抽出年月
                    End If
                    GETUERRW(2, OUTCNT) = myReader("tb1_TCD")            '都道府県コード
                    GETUERRW(3, OUTCNT) = myReader("tb1_HCD")            '保険者コード
                    GETUERRW(4, OUTCNT) = 61                             'ｴﾗｰNo
                    GETUERRW(5, OUTCNT) = "事業月報Ｆ表（１）"           '申請書
                    GETUERRW(6, OUTCNT) = ""                             '項目名
                    '集計でチェックされたExcel内の転記先は下から-1引いてます　項目名はタイトル
                    GETUERRW(89 + 1, OUTCNT) = Val(myReader("tb1_G0F313")).ToString("#,0")
                    GETUERRW(173 + 1, OUTCNT) = Val(myReader("tb1_G0F314")).ToString("#,0")
                    '一致
                    GETUERRW(257 + 1, OUTCNT) = If(myReader("tb1_G0F313") = myReader("tb1_G0F314"), "○", "△")
                Loop
            End If

            myReader.Dispose()
            myReader = Nothing

        Catch ex As Exception
            Throw New Exception("CHKGF13_3 " & ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        CHKGF13_3 = True
    End Function
    ''' <summary>
    ''' Writes three checks into each GETUF04 row. The first, in columns 6/90/174/258, tests whether
    ''' G0F367 equals G0F368. The second, in 9/93/177/261, tests the F327−F333 difference against
    ''' 80% of the F326−F332 difference. The third, in 10/94/178/262, tests F356 against 79.9%–80%
    ''' of F355.
    ''' </summary>
    Public Function CHKGF14_3(ByVal g選択 As Integer) As Boolean
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = ""
        sql += "SELECT "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TUKI As tb1_TUKI"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.G0F367 As tb1_G0F367"
        sql += ", tb1.G0F368 As tb1_G0F368"
        sql += ", tb1.G0F326 As tb1_G0F326"
        sql += ", tb1.G0F332 As tb1_G0F332"
        sql += ", tb1.G0F327 As tb1_G0F327"
        sql += ", tb1.G0F333 As tb1_G0F333"

        sql += ", tb1.G0F355 As tb1_G0F355"
        sql += ", tb1.G0F356 As tb1_G0F356"

        sql += " FROM GETUF04 As tb1 "

        sql += " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ("
        sql += "(" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        sql += " OR "
        sql += "(" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)"
        sql += ") "
        CHKGF14_3 = False
        Try

            myReader = dbj.ExecuteSql2(sql)   '2023.12.3

            If myReader.HasRows Then
                Do While myReader.Read
                    Dim NENDO As Date = myReader("tb1_NENDO")

                    Dim d326_332 As Decimal
                    Dim d327_333 As Decimal
                    Dim c13 As Decimal
                    Dim c11 As Decimal
                    Dim c9 As Decimal

                    ' Both differences are computed once and reused below for the range tests and
                    ' for the zero case in the final verdict.
                    d326_332 = Val(myReader("tb1_G0F326")) - Val(myReader("tb1_G0F332"))
                    'Ｇ0F326	Ｇ0F332
                    d327_333 = Val(myReader("tb1_G0F327")) - Val(myReader("tb1_G0F333"))
                    'Ｇ0F327	Ｇ0F333
                    c9 = Math.Truncate(Decimal.Parse((Val(myReader("tb1_G0F326")) - Val(myReader("tb1_G0F332"))) * Decimal.Parse(0.8)))

                    ' c9 is 80% of d326_332, truncated toward zero. For example, 1003 gives 802.4,
                    ' which becomes 802, and −1003 gives −802.
                    Dim c261_1 As String
                    ' For a positive base the difference may fall one unit below c9. With c9=802
                    ' the values 801 and 802 pass and 803 fails.
                    c261_1 = If(d326_332 > 0, If(d327_333 >= c9 - 1 And d327_333 <= c9 + 0, "○", "△"), "")

                    Dim c261_2 As String
                    ' For a negative base the window moves up by one, because truncation rounds
                    ' toward zero. With c9=−802 the values −802 and −801 pass.
                    c261_2 = If(d326_332 < 0, If(d327_333 >= c9 + 0 And d327_333 <= c9 + 1, "○", "△"), "")

                    ' Both bounds come from F355. For F355=1000, c13=799 and c11=800, so the
                    ' accepted F356 is 799..800. For F355=−1000 the bounds swap to −800..−799,
                    ' which is why the negative case below tests c11 first.
                    c13 = Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F355")) * Decimal.Parse(0.799)))
                    c11 = Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F355")) * Decimal.Parse(0.8)))

                    'Ｇ0F355	Ｇ0F356

                    Dim c262_1 As String
                    ' F355 > 0 uses c13 as the lower bound; for any other value this gives "".
                    c262_1 = If(Val(myReader("tb1_G0F355")) > 0, If(Val(myReader("tb1_G0F356")) >= c13 And Val(myReader("tb1_G0F356")) <= c11, "○", "△"), "")

                    Dim c262_2 As String
                    ' F355 < 0 uses c11 as the lower bound. A zero F355 gives "", which the final
                    ' verdict overrides with "○".
                    c262_2 = If(Val(myReader("tb1_G0F355")) < 0, If(Val(myReader("tb1_G0F356")) >= c11 And Val(myReader("tb1_G0F356")) <= c13, "○", "△"), "")


                    OUTCNT += 1
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    GETUERRW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yyyy/MM/dd") 'データ年月
                    If IsDBNull(myReader("tb1_TUKI")) = False Then
                        GETUERRW(1, OUTCNT) = Date.Parse(myReader("tb1_TUKI")).ToString("yyyy/MM/dd") '抽出年月
                    Else
                        GETUERRW(1, OUTCNT) = "" '抽出年月
                    End If
                    GETUERRW(2, OUTCNT) = myReader("tb1_TCD")            '都道府県コード
                    GETUERRW(3, OUTCNT) = myReader("tb1_HCD")            '保険者コード
                    GETUERRW(4, OUTCNT) = 61                             'ｴﾗｰNo
                    GETUERRW(5, OUTCNT) = "事業月報Ｆ表（１）"           '申請書
                    GETUERRW(6, OUTCNT) = "EGF1004"                             '項目名
                    '集計でチェックされたExcel内の転記先は下から-1引いてます　項目名はタイトル
                    GETUERRW(89 + 1, OUTCNT) = Val(myReader("tb1_G0F367")).ToString("#,0")
                    GETUERRW(173 + 1, OUTCNT) = Val(myReader("tb1_G0F368")).ToString("#,0")
                    '一致
                    GETUERRW(257 + 1, OUTCNT) = If(myReader("tb1_G0F367") = myReader("tb1_G0F368"), "○", "△")
                    GETUERRW(8 + 1, OUTCNT) = "EGF1078"
                    ' This band shows the expected value c9 next to the actual difference
                    ' d327_333.
                    GETUERRW(92 + 1, OUTCNT) = c9.ToString("#,0")
                    GETUERRW(176 + 1, OUTCNT) = d327_333.ToString("#,0")
                    ' If either difference is zero the check passes outright. Otherwise the sign
                    ' of d326_332 picks which of the two tolerance results applies.
                    GETUERRW(260 + 1, OUTCNT) = If(d326_332 = 0 Or d327_333 = 0, "○", If(d326_332 > 0, c261_1, c261_2))
                    GETUERRW(9 + 1, OUTCNT) = "EGF1079"
                    GETUERRW(93 + 1, OUTCNT) = c11.ToString("#,0")
                    GETUERRW(177 + 1, OUTCNT) = Val(myReader("tb1_G0F356")).ToString("#,0")
                    ' The same rule applies to F355 and F356: if either is zero the check passes,
                    ' otherwise the sign of F355 picks c262_1 or c262_2.
                    GETUERRW(261 + 1, OUTCNT) = If(myReader("tb1_G0F355") = 0 Or myReader("tb1_G0F356") = 0, "○", If(myReader("tb1_G0F355") > 0, c262_1, c262_2))

                Loop
            End If

            myReader.Dispose()
            myReader = Nothing

        Catch ex As Exception
            Throw New Exception("CHKGF14_3 " & ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Reached only when the query and every row copy succeeded.
        CHKGF14_3 = True
    End Function

End Class
