' Cross-checks one year's JISNB rows against each other and against the matching JISNC11 row, and
' appends one result row per record to the shared array HJERRW while advancing the shared counter
' OUTCNT. The query is built from the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so
' these must be set before the call, and it runs through dbj.ExecuteSql2. For check k (0 to 12), a
' result row holds the check code in slot 6+k, the left value in 86+k, the right value in 166+k
' and the mark in 246+k. Option Strict Off is what lets the loop do arithmetic directly on the
' Object values read from the reader.
Option Explicit On
Option Strict Off

Imports System.Data.Odbc
Imports System.Web
Imports System.Web.HttpContext
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Common
Partial Public Class ClsCheck

    ''' <summary>
    ''' g選択 sets the scope: 0 checks only the insurer code gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 checks every HCD
    ''' under the TCD whose 保険者マスタ row has SEL = 1. A failure comes back as an exception, not as a
    ''' False result.
    ''' </summary>
    Function JNB0CHK(ByVal g選択 As Integer) As Boolean

        ' Declared outside Try so that Finally can still dispose it if the query or the loop
        ' throws.
        Dim dbAdapter As OdbcDataReader = Nothing
        Dim sqlstr As String = ""

        'SQL文
        sqlstr = "SELECT "
        ' There are ten groups of five J columns. In each group, the first column is checked
        ' against the second minus the other three.
        sqlstr = sqlstr & " tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ", tb1.TUKI As tb1_TUKI"
        sqlstr = sqlstr & ", tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ", tb1.HCD As tb1_HCD"
        sqlstr = sqlstr & ", tb1.J0011 As tb1_J0011"
        sqlstr = sqlstr & ", tb1.J0012 As tb1_J0012"
        sqlstr = sqlstr & ", tb1.J0013 As tb1_J0013"
        sqlstr = sqlstr & ", tb1.J0014 As tb1_J0014"
        sqlstr = sqlstr & ", tb1.J0015 As tb1_J0015"
        sqlstr = sqlstr & ", tb1.J0021 As tb1_J0021"
        sqlstr = sqlstr & ", tb1.J0022 As tb1_J0022"
        sqlstr = sqlstr & ", tb1.J0023 As tb1_J0023"
        sqlstr = sqlstr & ", tb1.J0024 As tb1_J0024"
        sqlstr = sqlstr & ", tb1.J0025 As tb1_J0025"
        sqlstr = sqlstr & ", tb1.J0031 As tb1_J0031"
        sqlstr = sqlstr & ", tb1.J0032 As tb1_J0032"
        sqlstr = sqlstr & ", tb1.J0033 As tb1_J0033"
        sqlstr = sqlstr & ", tb1.J0034 As tb1_J0034"
        sqlstr = sqlstr & ", tb1.J0035 As tb1_J0035"
        sqlstr = sqlstr & ", tb1.J0041 As tb1_J0041"
        sqlstr = sqlstr & ", tb1.J0042 As tb1_J0042"
        sqlstr = sqlstr & ", tb1.J0043 As tb1_J0043"
        sqlstr = sqlstr & ", tb1.J0044 As tb1_J0044"
        sqlstr = sqlstr & ", tb1.J0045 As tb1_J0045"
        sqlstr = sqlstr & ", tb1.J0051 As tb1_J0051"
        sqlstr = sqlstr & ", tb1.J0052 As tb1_J0052"
        sqlstr = sqlstr & ", tb1.J0053 As tb1_J0053"
        sqlstr = sqlstr & ", tb1.J0054 As tb1_J0054"
        sqlstr = sqlstr & ", tb1.J0055 As tb1_J0055"
        sqlstr = sqlstr & ", tb1.J0061 As tb1_J0061"
        sqlstr = sqlstr & ", tb1.J0062 As tb1_J0062"
        sqlstr = sqlstr & ", tb1.J0063 As tb1_J0063"
        sqlstr = sqlstr & ", tb1.J0064 As tb1_J0064"
        sqlstr = sqlstr & ", tb1.J0065 As tb1_J0065"
        sqlstr = sqlstr & ", tb1.J0071 As tb1_J0071"
        sqlstr = sqlstr & ", tb1.J0072 As tb1_J0072"
        sqlstr = sqlstr & ", tb1.J0073 As tb1_J0073"
        sqlstr = sqlstr & ", tb1.J0074 As tb1_J0074"
        sqlstr = sqlstr & ", tb1.J0075 As tb1_J0075"
        sqlstr = sqlstr & ", tb1.J0081 As tb1_J0081"
        sqlstr = sqlstr & ", tb1.J0082 As tb1_J0082"
        sqlstr = sqlstr & ", tb1.J0083 As tb1_J0083"
        sqlstr = sqlstr & ", tb1.J0084 As tb1_J0084"
        sqlstr = sqlstr & ", tb1.J0085 As tb1_J0085"
        sqlstr = sqlstr & ", tb1.J0091 As tb1_J0091"
        sqlstr = sqlstr & ", tb1.J0092 As tb1_J0092"
        sqlstr = sqlstr & ", tb1.J0093 As tb1_J0093"
        sqlstr = sqlstr & ", tb1.J0094 As tb1_J0094"
        sqlstr = sqlstr & ", tb1.J0095 As tb1_J0095"
        sqlstr = sqlstr & ", tb1.J0101 As tb1_J0101"
        sqlstr = sqlstr & ", tb1.J0102 As tb1_J0102"
        sqlstr = sqlstr & ", tb1.J0103 As tb1_J0103"
        sqlstr = sqlstr & ", tb1.J0104 As tb1_J0104"
        sqlstr = sqlstr & ", tb1.J0105 As tb1_J0105"

        ' The two columns are added in SQL because check EJ0B010 compares J0011 with their total.
        ' A null column counts as 0 in the total.
        sqlstr = sqlstr & ", COALESCE(tb2.J1012,0)+COALESCE(tb2.J1032,0) As tb2_J1012W"
        ' These two can be null, including when no JISNC11 row matches the LEFT JOIN. The loop
        ' then counts them as 0.
        sqlstr = sqlstr & ", tb2.J1062 As tb2_J1062"
        sqlstr = sqlstr & ", tb2.J1082 As tb2_J1082"

        sqlstr = sqlstr & " FROM JISNB As tb1 "

        ' A LEFT JOIN keeps JISNB rows that have no JISNC11 partner, so their own checks still run
        ' and the cross checks compare against 0.
        sqlstr = sqlstr & " LEFT JOIN JISNC11 As tb2"
        sqlstr = sqlstr & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"

        ' g選択 is inlined as a literal, so each OR branch ends in a test such as 0=0 or 1=0 that
        ' switches it on or off. AND binds before OR, so each branch pairs its own HCD test with
        ' its selector. For example, g選択=1 turns off the single-HCD branch, which leaves the SEL
        ' subquery. The HCD range 1 to 887 then applies to both branches.
        sqlstr = sqlstr & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                            " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0" & _
                            " OR (select SEL from 保険者マスタ " & _
                            "where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) " & _
                            "AND tb1.HCD between 001 AND 887 "
        JNB0CHK = False
        Try

            dbAdapter = dbj.ExecuteSql2(sqlstr)

            If dbAdapter.HasRows Then

                ' Read returns False after the last row, so the body runs once per returned row.
                Do Until dbAdapter.Read() <> True

                    Dim nendo As Date = dbAdapter("tb1_NENDO")

                    Dim characterUpd(4 - 1) As String
                    Dim b_newcd_01 As Decimal
                    Dim b_newcd_02 As Decimal
                    Dim b_newcd_04 As Decimal

                    '介護予防認知症対応型共同生活介護事業所開設数
                    For i As Integer = 0 To 4 - 1
                        ' Slots start as "0", so a null joined value becomes 0 after Val. Index 3
                        ' is never overwritten.
                        characterUpd(i) = "0"
                    Next
                    If dbAdapter.HasRows Then   '実績データ
                        ' Because of COALESCE, this total is 0 rather than null even when no
                        ' JISNC11 row matched.
                        If IsDBNull(dbAdapter("tb2_J1012W")) = False Then
                            characterUpd(0) = dbAdapter("tb2_J1012W")
                        End If
                        If IsDBNull(dbAdapter("tb2_J1062")) = False Then
                            characterUpd(1) = dbAdapter("tb2_J1062")
                        End If
                        If IsDBNull(dbAdapter("tb2_J1082")) = False Then
                            characterUpd(2) = dbAdapter("tb2_J1082")
                        End If
                    End If

                    ' Val parses the string into a Double, for example "0" → 0 and "15" → 15. It
                    ' is converted to Decimal for the equality checks below.
                    b_newcd_01 = CDec(Val(characterUpd(0)))
                    b_newcd_02 = CDec(Val(characterUpd(1)))
                    b_newcd_04 = CDec(Val(characterUpd(2)))

                    ' The new row's index is OUTCNT after the increment. ReDim Preserve can grow
                    ' only the last dimension, which is why the row is the second subscript and
                    ' the 401 slots stay fixed.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0 to 3 identify the source record. A null TUKI is stored as "" so the
                    ' slot is never DBNull.
                    HJERRW(0, OUTCNT) = dbAdapter("tb1_NENDO")

                    If IsDBNull(dbAdapter("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = dbAdapter("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dbAdapter("tb1_TCD")
                    HJERRW(3, OUTCNT) = dbAdapter("tb1_HCD")
                    HJERRW(4, OUTCNT) = 2
                    '実績年報Ｂ（１）
                    HJERRW(5, OUTCNT) = "実績年報Ｂ（１）"
                    HJERRW(6, OUTCNT) = "EJ0B001"
                    ' Adding + 0 forces late-bound numeric addition on the reader's Object. Val
                    ' then gives a Double that "#,0" formats with group separators, for example
                    ' 12345 → "12,345".
                    HJERRW(86, OUTCNT) = (Val(dbAdapter("tb1_J0011") + 0)).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(dbAdapter("tb1_J0012") - dbAdapter("tb1_J0013") - dbAdapter("tb1_J0014") - dbAdapter("tb1_J0015") + 0).ToString("#,0")
                    ' The comparison uses raw values, not the formatted strings. For example,
                    ' J0012=10, J0013=2, J0014=3 and J0015=1 give 4, so J0011=4 yields "○" and any
                    ' other value yields "×".
                    HJERRW(246, OUTCNT) = If(dbAdapter("tb1_J0011") + 0 = dbAdapter("tb1_J0012") - dbAdapter("tb1_J0013") - dbAdapter("tb1_J0014") - dbAdapter("tb1_J0015") + 0, "○", "×")

                    HJERRW(7, OUTCNT) = "EJ0B002"
                    HJERRW(87, OUTCNT) = (Val(dbAdapter("tb1_J0021") + 0)).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(dbAdapter("tb1_J0022") - dbAdapter("tb1_J0023") - dbAdapter("tb1_J0024") - dbAdapter("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(dbAdapter("tb1_J0021") + 0 = dbAdapter("tb1_J0022") - dbAdapter("tb1_J0023") - dbAdapter("tb1_J0024") - dbAdapter("tb1_J0025") + 0, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ0B003"
                    HJERRW(88, OUTCNT) = (Val(dbAdapter("tb1_J0031") + 0)).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(dbAdapter("tb1_J0032") - dbAdapter("tb1_J0033") - dbAdapter("tb1_J0034") - dbAdapter("tb1_J0035") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(dbAdapter("tb1_J0031") + 0 = dbAdapter("tb1_J0032") - dbAdapter("tb1_J0033") - dbAdapter("tb1_J0034") - dbAdapter("tb1_J0035") + 0, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ0B004"
                    HJERRW(89, OUTCNT) = (Val(dbAdapter("tb1_J0041") + 0)).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(dbAdapter("tb1_J0042") - dbAdapter("tb1_J0043") - dbAdapter("tb1_J0044") - dbAdapter("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(dbAdapter("tb1_J0041") + 0 = dbAdapter("tb1_J0042") - dbAdapter("tb1_J0043") - dbAdapter("tb1_J0044") - dbAdapter("tb1_J0045") + 0, "○", "×")

                    ' The EJ0B005 to EJ0B008 and EJ0B013 codes are written only when HCD is 300 to
                    ' 887, otherwise the code slot is "". Their value and mark slots are filled
                    ' either way.
                    HJERRW(10, OUTCNT) = If(dbAdapter("tb1_HCD") >= 300 And dbAdapter("tb1_HCD") <= 887, "EJ0B005", "")
                    HJERRW(90, OUTCNT) = (Val(dbAdapter("tb1_J0051") + 0)).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(dbAdapter("tb1_J0052") - dbAdapter("tb1_J0053") - dbAdapter("tb1_J0054") - dbAdapter("tb1_J0055") + 0).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(dbAdapter("tb1_J0051") + 0 = dbAdapter("tb1_J0052") - dbAdapter("tb1_J0053") - dbAdapter("tb1_J0054") - dbAdapter("tb1_J0055") + 0, "○", "×")

                    HJERRW(11, OUTCNT) = If(dbAdapter("tb1_HCD") >= 300 And dbAdapter("tb1_HCD") <= 887, "EJ0B006", "")
                    HJERRW(91, OUTCNT) = (Val(dbAdapter("tb1_J0061") + 0)).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(dbAdapter("tb1_J0062") - dbAdapter("tb1_J0063") - dbAdapter("tb1_J0064") - dbAdapter("tb1_J0065") + 0).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(dbAdapter("tb1_J0061") + 0 = dbAdapter("tb1_J0062") - dbAdapter("tb1_J0063") - dbAdapter("tb1_J0064") - dbAdapter("tb1_J0065") + 0, "○", "×")

                    HJERRW(12, OUTCNT) = If(dbAdapter("tb1_HCD") >= 300 And dbAdapter("tb1_HCD") <= 887, "EJ0B007", "")
                    HJERRW(92, OUTCNT) = (Val(dbAdapter("tb1_J0071") + 0)).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(dbAdapter("tb1_J0072") - dbAdapter("tb1_J0073") - dbAdapter("tb1_J0074") - dbAdapter("tb1_J0075") + 0).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(dbAdapter("tb1_J0071") + 0 = dbAdapter("tb1_J0072") - dbAdapter("tb1_J0073") - dbAdapter("tb1_J0074") - dbAdapter("tb1_J0075") + 0, "○", "×")

                    HJERRW(13, OUTCNT) = If(dbAdapter("tb1_HCD") >= 300 And dbAdapter("tb1_HCD") <= 887, "EJ0B008", "")
                    HJERRW(93, OUTCNT) = (Val(dbAdapter("tb1_J0081") + 0)).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(dbAdapter("tb1_J0082") - dbAdapter("tb1_J0083") - dbAdapter("tb1_J0084") - dbAdapter("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(dbAdapter("tb1_J0081") + 0 = dbAdapter("tb1_J0082") - dbAdapter("tb1_J0083") - dbAdapter("tb1_J0084") - dbAdapter("tb1_J0085") + 0, "○", "×")

                    ' EJ0B009 uses the same subtraction rule as EJ0B001 to EJ0B004 and always gets
                    ' its code.
                    HJERRW(14, OUTCNT) = "EJ0B009"
                    HJERRW(94, OUTCNT) = (Val(dbAdapter("tb1_J0091") + 0)).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(dbAdapter("tb1_J0092") - dbAdapter("tb1_J0093") - dbAdapter("tb1_J0094") - dbAdapter("tb1_J0095") + 0).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(dbAdapter("tb1_J0091") + 0 = dbAdapter("tb1_J0092") - dbAdapter("tb1_J0093") - dbAdapter("tb1_J0094") - dbAdapter("tb1_J0095") + 0, "○", "×")

                    ' EJ0B010 compares J0011 with the joined total. For example, J1012=3 with a
                    ' null J1032 gives 3, so J0011=3 yields "○".
                    HJERRW(15, OUTCNT) = "EJ0B010"
                    HJERRW(95, OUTCNT) = (Val(dbAdapter("tb1_J0011") + 0)).ToString("#,0")
                    HJERRW(175, OUTCNT) = (Val(b_newcd_01)).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(dbAdapter("tb1_J0011") + 0 = b_newcd_01, "○", "×")

                    HJERRW(16, OUTCNT) = "EJ0B011"
                    HJERRW(96, OUTCNT) = (Val(dbAdapter("tb1_J0021") + 0)).ToString("#,0")
                    HJERRW(176, OUTCNT) = (Val(b_newcd_02)).ToString("#,0")
                    ' Unlike the other checks, a mismatch here is marked "△" instead of "×".
                    HJERRW(256, OUTCNT) = If(dbAdapter("tb1_J0021") + 0 = b_newcd_02, "○", "△")

                    ' EJ0B012 compares J0041 with J1082, which is taken from the third slot, not
                    ' the fourth.
                    HJERRW(17, OUTCNT) = "EJ0B012"
                    HJERRW(97, OUTCNT) = (Val(dbAdapter("tb1_J0041") + 0)).ToString("#,0")
                    HJERRW(177, OUTCNT) = (Val(b_newcd_04)).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(dbAdapter("tb1_J0041") + 0 = b_newcd_04, "○", "×")

                    ' This is the last check written. It fills slots 18, 98, 178 and 258, and the
                    ' higher slots of the row are left unset.
                    HJERRW(18, OUTCNT) = If(dbAdapter("tb1_HCD") >= 300 And dbAdapter("tb1_HCD") <= 887, "EJ0B013", "")
                    HJERRW(98, OUTCNT) = (Val(dbAdapter("tb1_J0101") + 0)).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(dbAdapter("tb1_J0102") - dbAdapter("tb1_J0103") - dbAdapter("tb1_J0104") - dbAdapter("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(dbAdapter("tb1_J0101") + 0 = dbAdapter("tb1_J0102") - dbAdapter("tb1_J0103") - dbAdapter("tb1_J0104") - dbAdapter("tb1_J0105") + 0, "○", "×")

                Loop
            End If
            ' Clearing the reference after Dispose makes the Finally block skip a second Dispose
            ' on the normal path.
            dbAdapter.Dispose()
            dbAdapter = Nothing

        Catch ex As Exception
            ' The message gets the function name as a prefix, and the original exception is kept
            ' as the inner exception for its stack trace.
            Throw New Exception("JNB0CHK " & ex.Message, ex)
        Finally
            ' On the exception path the reader is still referenced here, so it is released before
            ' the rethrown exception leaves.
            If Not dbAdapter Is Nothing Then
                dbAdapter.Dispose()
            End If
        End Try
        ' This is reached only when every row was processed without an exception.
        JNB0CHK = True

    End Function

End Class
