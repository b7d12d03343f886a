' Runs two cross-checks on the amounts of 様式第５－２ and its 補助表 for the year, prefecture and insurer
' selection held in the g-prefixed values, reading rows of JISY062 where DIV is 00 for the main
' form and 01 for the 補助表. Each returned row is appended as one column of the two-dimensional
' HJERRW array, and OUTCNT counts those columns. OUTCNT and HJERRW outlive these calls, so each
' call appends after whatever earlier calls stored. Each row holds six checks, and each check
' stores a check code, a stated amount, a recomputed amount and a ○/× match mark.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsCheck

    '	'2017/11/07 RSV2対応

    '	''２０１５追加

    '**************************************************************************
    '　機能：様式第５－２のエラーチェック
    '　引数：g選択 - 0:指定保険者　1:選択済み保険者
    '　戻値：True  - 正常終了
    '　　　　（例外発生時は例外を送出）
    '**************************************************************************
    Public Function J0502CHK(g選択 As Integer) As Boolean

        'ODBCﾘｰﾀﾞｰ
        Dim objReader As OdbcDataReader = Nothing
        'SQL文
        Dim strSQL As String
        strSQL = ""

        '集計

        strSQL = "SELECT "
        ' The readers below look up these tb1_ aliases by name, so renaming an alias here without
        ' changing the matching objReader(...) lookup fails at run time.
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TUKI As tb1_TUKI"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0032 As tb1_J0032"
        strSQL += ", tb1.J0072 As tb1_J0072"
        strSQL += ", tb1.J0092 As tb1_J0092"
        strSQL += ", tb1.J0022 As tb1_J0022"
        strSQL += ", tb1.J0042 As tb1_J0042"
        strSQL += ", tb1.J0082 As tb1_J0082"
        strSQL += ", tb1.J0102 As tb1_J0102"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0016 As tb1_J0016"
        strSQL += ", tb1.J0021 As tb1_J0021"
        strSQL += ", tb1.J0023 As tb1_J0023"
        strSQL += ", tb1.J0026 As tb1_J0026"
        strSQL += ", tb1.J0051 As tb1_J0051"
        strSQL += ", tb1.J0052 As tb1_J0052"
        strSQL += ", tb1.J0053 As tb1_J0053"
        strSQL += ", tb1.J0056 As tb1_J0056"
        strSQL += ", tb1.J0061 As tb1_J0061"
        strSQL += ", tb1.J0062 As tb1_J0062"
        strSQL += ", tb1.J0063 As tb1_J0063"
        strSQL += ", tb1.J0066 As tb1_J0066"
        strSQL += " FROM JISY062 As tb1 "
        ' g選択 is spliced in as a literal, so one branch always reduces to a constant test. With
        ' g選択=0, "0=0" holds and "0=1" fails, so only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches.
        ' With 1, only insurers whose 保険者マスタ.SEL is 1 match. AND binds tighter than OR, so the two
        ' branches do not mix. NENDO is compared as a quoted string and TCD as a bare number.
        strSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'" &
                " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR " &
                "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" &
            " AND tb1.HCD between 300 AND 887" &
                " AND tb1.DIV=00 "
        J0502CHK = False

        Try

            '集計
            objReader = dbj.ExecuteSql2(strSQL)

            ' An empty result adds nothing to HJERRW and leaves OUTCNT unchanged, and the function
            ' still returns True.
            If objReader.HasRows = True Then

                While objReader.Read = True
                    ' CDate throws if NENDO cannot be read as a date, and the Catch below rewraps
                    ' that error. Any remaining rows are then skipped, but rows already appended
                    ' stay in HJERRW.
                    Dim dtNendo As Date = CDate(objReader("tb1_NENDO"))

                    ' OUTCNT is raised before it is used as an index, so it always points at the
                    ' column being filled. If it starts at 0, column 0 is never written.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so rows stay fixed at
                    ' 0..400 while columns grow by one per record. Each record therefore copies
                    ' the whole array.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = objReader("tb1_NENDO")
                    ' A NULL month is stored as an empty string, but the other key fields are
                    ' copied as they are.
                    If Not IsDBNull(objReader("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = objReader("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = objReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = objReader("tb1_HCD")
                    ' Slot 4 holds the form number as text, and the 補助表 check writes 13 instead,
                    ' so both forms can share HJERRW and still be told apart.
                    HJERRW(4, OUTCNT) = CStr(12)
                    HJERRW(5, OUTCNT) = "様式第５－２"
                    ' Check k (0 to 5) uses code slot 6+k, stated amount 86+k, recomputed amount
                    ' 166+k and result mark 246+k. Adding a seventh check must keep this 80-slot
                    ' spacing.
                    HJERRW(6, OUTCNT) = "EJ52001"
                    HJERRW(86, OUTCNT) = Val(objReader("tb1_J0012") + 0).ToString("#,0")
                    ' For example, with J0032=1000, J0072=200 and J0092=50 the recomputed amount
                    ' is 850. Val and "#,0" format it as "850". A larger total such as 1234567
                    ' would become "1,234,567".
                    HJERRW(166, OUTCNT) = Val(objReader("tb1_J0032") - objReader("tb1_J0072") + objReader("tb1_J0092") + 0).ToString("#,0") '普通調整交付金の額-調整額
                    ' With Option Strict Off these are late-bound Object sums, so the raw numbers
                    ' are compared, not the formatted strings. In the example above, J0012=850
                    ' gives "○" and any other value gives "×".
                    HJERRW(246, OUTCNT) = If(objReader("tb1_J0012") + 0 = (objReader("tb1_J0032") - objReader("tb1_J0072") + objReader("tb1_J0092") + 0), "○", "×")
                    HJERRW(7, OUTCNT) = "EJ52002"
                    HJERRW(87, OUTCNT) = Val(objReader("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(objReader("tb1_J0042") - objReader("tb1_J0082") + objReader("tb1_J0102") + 0).ToString("#,0") '特別調整交付金の額－調整額
                    HJERRW(247, OUTCNT) = If(objReader("tb1_J0022") + 0 = (objReader("tb1_J0042") - objReader("tb1_J0082") + objReader("tb1_J0102") + 0), "○", "×")
                    HJERRW(8, OUTCNT) = "EJ52003"
                    HJERRW(88, OUTCNT) = Val(objReader("tb1_J0011") + 0).ToString("#,0")
                    ' The stated total J0011 must equal J0012+J0013+J0016. For example, 850+100-30
                    ' needs J0011=920.
                    HJERRW(168, OUTCNT) = Val(objReader("tb1_J0012") + objReader("tb1_J0013") + objReader("tb1_J0016") + 0).ToString("#,0") '普通交付金の額＋普通調整交付金の額－調整額の控除額＋普通調整交付金による関係市町村相互調整
                    HJERRW(248, OUTCNT) = If(objReader("tb1_J0011") + 0 = (objReader("tb1_J0012") + objReader("tb1_J0013") + objReader("tb1_J0016") + 0), "○", "×")
                    HJERRW(9, OUTCNT) = "EJ52004"
                    HJERRW(89, OUTCNT) = Val(objReader("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(objReader("tb1_J0022") + objReader("tb1_J0023") + objReader("tb1_J0026") + 0).ToString("#,0") '特別交付金の額＋特別調整交付金の額－調整額の控除額＋特別調整交付金による関係市町村相互調整
                    HJERRW(249, OUTCNT) = If(objReader("tb1_J0021") + 0 = (objReader("tb1_J0022") + objReader("tb1_J0023") + objReader("tb1_J0026") + 0), "○", "×")
                    HJERRW(10, OUTCNT) = "EJ52005"
                    HJERRW(90, OUTCNT) = Val(objReader("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(objReader("tb1_J0052") + objReader("tb1_J0053") + objReader("tb1_J0056") + 0).ToString("#,0") '普通交付金の額＋減額調整分＋普通交付金による関係市町村相互調整
                    HJERRW(250, OUTCNT) = If(objReader("tb1_J0051") + 0 = (objReader("tb1_J0052") + objReader("tb1_J0053") + objReader("tb1_J0056") + 0), "○", "×")
                    HJERRW(11, OUTCNT) = "EJ52006"
                    HJERRW(91, OUTCNT) = Val(objReader("tb1_J0061") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(objReader("tb1_J0062") + objReader("tb1_J0063") + objReader("tb1_J0066") + 0).ToString("#,0") '特別交付金の額＋減額調整分＋特別交付金による関係市町村相互調整
                    HJERRW(251, OUTCNT) = If(objReader("tb1_J0061") + 0 = (objReader("tb1_J0062") + objReader("tb1_J0063") + objReader("tb1_J0066") + 0), "○", "×")

                End While
            End If

            ' The reader is disposed and set to Nothing on the normal path, so the Finally block
            ' does not dispose it a second time. The Finally block only acts after an exception.
            Call objReader.Dispose()
            objReader = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so a caller can tell which form's check failed.
            Throw New Exception("J0502CHK " & ex.Message, ex)
        Finally

            '後処理
            If objReader IsNot Nothing Then
                objReader.Dispose()
            End If
        End Try

        ' Reaching this line means every row was processed. A failure only ever shows up as an
        ' exception, never as False.
        Return True

    End Function
    '**************************************************************************
    '　機能：様式第５－２（補助表）のエラーチェック
    '　引数：g選択 - 0:指定保険者　1:選択済み保険者
    '　戻値：True  - 正常終了
    '　　　　（例外発生時は例外を送出）
    '**************************************************************************
    Public Function J0502HCHK(g選択 As Integer) As Boolean

        'ODBCﾘｰﾀﾞｰ
        Dim objReader As OdbcDataReader = Nothing
        'SQL文
        Dim strSQL As String
        strSQL = ""

        '集計

        strSQL = "SELECT "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TUKI As tb1_TUKI"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0032 As tb1_J0032"
        strSQL += ", tb1.J0072 As tb1_J0072"
        strSQL += ", tb1.J0092 As tb1_J0092"
        strSQL += ", tb1.J0022 As tb1_J0022"
        strSQL += ", tb1.J0042 As tb1_J0042"
        strSQL += ", tb1.J0082 As tb1_J0082"
        strSQL += ", tb1.J0102 As tb1_J0102"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0016 As tb1_J0016"
        strSQL += ", tb1.J0021 As tb1_J0021"
        strSQL += ", tb1.J0023 As tb1_J0023"
        strSQL += ", tb1.J0026 As tb1_J0026"
        strSQL += ", tb1.J0051 As tb1_J0051"
        strSQL += ", tb1.J0052 As tb1_J0052"
        strSQL += ", tb1.J0053 As tb1_J0053"
        strSQL += ", tb1.J0056 As tb1_J0056"
        strSQL += ", tb1.J0061 As tb1_J0061"
        strSQL += ", tb1.J0062 As tb1_J0062"
        strSQL += ", tb1.J0063 As tb1_J0063"
        strSQL += ", tb1.J0066 As tb1_J0066"
        strSQL += " FROM JISY062 As tb1 "
        ' This matches the J0502CHK filter exactly except for DIV=01, so the two methods read
        ' separate row sets of the same table.
        strSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'" &
                " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR " &
                 "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" &
            " AND tb1.HCD between 300 AND 887" &
                " AND tb1.DIV=01 "
        J0502HCHK = False

        Try

            '集計
            objReader = dbj.ExecuteSql2(strSQL)

            If objReader.HasRows = True Then

                While objReader.Read = True
                    Dim dtNendo As Date = CDate(objReader("tb1_NENDO"))

                    ' The 補助表 rows continue from the same shared OUTCNT. Calling both methods puts
                    ' both forms' rows in one HJERRW sequence, in call order.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = objReader("tb1_NENDO")
                    If Not IsDBNull(objReader("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = objReader("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = objReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = objReader("tb1_HCD")
                    ' The value 13 marks these columns as 補助表 results, in the same slot that
                    ' J0502CHK fills with 12.
                    HJERRW(4, OUTCNT) = CStr(13)
                    HJERRW(5, OUTCNT) = "様式第５－２（補助表）"
                    ' The EJ522xx codes keep the same 80-slot layout and the same six formulas as
                    ' the main form, so a formula changed in one method must also be changed in
                    ' the other.
                    HJERRW(6, OUTCNT) = "EJ52201"
                    HJERRW(86, OUTCNT) = Val(objReader("tb1_J0012") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(objReader("tb1_J0032") - objReader("tb1_J0072") + objReader("tb1_J0092") + 0).ToString("#,0") '普通調整交付金の額-調整額
                    ' For example, J0032=500, J0072=0 and J0092=0 give 500, so J0012=500 yields
                    ' "○" and J0012=499 yields "×".
                    HJERRW(246, OUTCNT) = If(objReader("tb1_J0012") + 0 = (objReader("tb1_J0032") - objReader("tb1_J0072") + objReader("tb1_J0092") + 0), "○", "×")
                    HJERRW(7, OUTCNT) = "EJ52202"
                    HJERRW(87, OUTCNT) = Val(objReader("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(objReader("tb1_J0042") - objReader("tb1_J0082") + objReader("tb1_J0102") + 0).ToString("#,0") '特別調整交付金の額－調整額
                    HJERRW(247, OUTCNT) = If(objReader("tb1_J0022") + 0 = (objReader("tb1_J0042") - objReader("tb1_J0082") + objReader("tb1_J0102") + 0), "○", "×")
                    HJERRW(8, OUTCNT) = "EJ52203"
                    HJERRW(88, OUTCNT) = Val(objReader("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(objReader("tb1_J0012") + objReader("tb1_J0013") + objReader("tb1_J0016") + 0).ToString("#,0") '普通交付金の額＋普通調整交付金の額－調整額の控除額＋普通調整交付金による関係市町村相互調整
                    HJERRW(248, OUTCNT) = If(objReader("tb1_J0011") + 0 = (objReader("tb1_J0012") + objReader("tb1_J0013") + objReader("tb1_J0016") + 0), "○", "×")
                    HJERRW(9, OUTCNT) = "EJ52204"
                    HJERRW(89, OUTCNT) = Val(objReader("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(objReader("tb1_J0022") + objReader("tb1_J0023") + objReader("tb1_J0026") + 0).ToString("#,0") '特別交付金の額＋特別調整交付金の額－調整額の控除額＋特別調整交付金による関係市町村相互調整
                    HJERRW(249, OUTCNT) = If(objReader("tb1_J0021") + 0 = (objReader("tb1_J0022") + objReader("tb1_J0023") + objReader("tb1_J0026") + 0), "○", "×")
                    HJERRW(10, OUTCNT) = "EJ52205"
                    HJERRW(90, OUTCNT) = Val(objReader("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(objReader("tb1_J0052") + objReader("tb1_J0053") + objReader("tb1_J0056") + 0).ToString("#,0") '普通交付金の額＋減額調整分＋普通交付金による関係市町村相互調整
                    HJERRW(250, OUTCNT) = If(objReader("tb1_J0051") + 0 = (objReader("tb1_J0052") + objReader("tb1_J0053") + objReader("tb1_J0056") + 0), "○", "×")
                    HJERRW(11, OUTCNT) = "EJ52206"
                    HJERRW(91, OUTCNT) = Val(objReader("tb1_J0061") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(objReader("tb1_J0062") + objReader("tb1_J0063") + objReader("tb1_J0066") + 0).ToString("#,0") '特別交付金の額＋減額調整分＋特別交付金による関係市町村相互調整
                    HJERRW(251, OUTCNT) = If(objReader("tb1_J0061") + 0 = (objReader("tb1_J0062") + objReader("tb1_J0063") + objReader("tb1_J0066") + 0), "○", "×")

                End While
            End If

            ' As in J0502CHK, clearing objReader here leaves the Finally block to dispose it only
            ' when an exception interrupted the loop.
            Call objReader.Dispose()
            objReader = Nothing

        Catch ex As Exception
            ' This wraps the error with this method's name instead of J0502CHK's.
            Throw New Exception("J0502HCHK " & ex.Message, ex)
        Finally

            '後処理
            If objReader IsNot Nothing Then
                objReader.Dispose()
            End If
        End Try

        ' True is returned even when no 補助表 rows matched the filter.
        Return True

    End Function
End Class
