' Adds to ClsCheck a consistency check on the supplementary table of form 5: it reads rows of
' JISY06 for the current fiscal year and prefecture and, for each row, appends one column to the
' class-level error table HJERRW. Each column holds the row's keys and ten checks, each comparing
' a total with the sum of its breakdown and marking ○ or ×. The query is built from class-level
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, run through dbj, and OUTCNT carries the column
' count across calls, so results accumulate in HJERRW.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Security.Principal
Imports TALBETRA.ClsComFll
Partial Public Class ClsCheck
#Region "J05HCHK"
    ''' <summary>
    ''' g選択 picks the scope: 0 checks only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 checks every insurer
    ''' flagged SEL=1 in 保険者マスタ. Any database or conversion failure is rethrown, so a normal return
    ''' always yields True.
    ''' </summary>
    Public Function J05HCHK(ByVal g選択 As Integer) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim i_sql As String = ""

        i_sql = "SELECT "
        i_sql = i_sql + " tb1.NENDO As tb1_NENDO"       '年度
        i_sql = i_sql + ", tb1.TUKI As tb1_TUKI"       '月
        i_sql = i_sql + ", tb1.TCD As tb1_TCD"       '都道府県番号
        i_sql = i_sql + ", tb1.HCD As tb1_HCD"       '保険者番号
        i_sql = i_sql + ", tb1.J0011 As tb1_J0011" '1.国保特別会計		
        i_sql = i_sql + ", tb1.J0012 As tb1_J0012" '2.対象人数（資格確認書交付）		
        i_sql = i_sql + ", tb1.J0013 As tb1_J0013" '3.（経過措置）対象被保険者等（70歳以上）		
        i_sql = i_sql + ", tb1.J0016 As tb1_J0016" '6.合計		
        i_sql = i_sql + ", tb1.J0032 As tb1_J0032" '3.（ア）		
        i_sql = i_sql + ", tb1.J0072 As tb1_J0072" '（再掲）特定健診の実施を委託		
        i_sql = i_sql + ", tb1.J0092 As tb1_J0092" '（再掲）特定保険指導の実施を委託		
        i_sql = i_sql + ", tb1.J0022 As tb1_J0022" '2.対象人数（資格確認書交付）		
        i_sql = i_sql + ", tb1.J0042 As tb1_J0042" '4.（ア）		
        i_sql = i_sql + ", tb1.J0082 As tb1_J0082" '（再掲）特定健診の実施を委託		
        i_sql = i_sql + ", tb1.J0102 As tb1_J0102" '（再掲）特定保険指導の実施を委託		
        i_sql = i_sql + ", tb1.J0021 As tb1_J0021" '1.後期高齢者		
        i_sql = i_sql + ", tb1.J0023 As tb1_J0023" '3.（経過措置）対象被保険者		
        i_sql = i_sql + ", tb1.J0026 As tb1_J0026" '6.合計		
        i_sql = i_sql + ", tb1.J0051 As tb1_J0051" '1.協会けんぽ		
        i_sql = i_sql + ", tb1.J0052 As tb1_J0052" '2.うち任意継続被保険者		
        i_sql = i_sql + ", tb1.J0053 As tb1_J0053" '3.（経過措置）対象被保険者（70歳以上）		
        i_sql = i_sql + ", tb1.J0056 As tb1_J0056" '6.合計		
        i_sql = i_sql + ", tb1.J0061 As tb1_J0061" '1.船員保険		
        i_sql = i_sql + ", tb1.J0062 As tb1_J0062" '2.うち任意継続被保険者		
        i_sql = i_sql + ", tb1.J0063 As tb1_J0063" '3.（経過措置）対象被保険者（70歳以上）		
        i_sql = i_sql + ", tb1.J0066 As tb1_J0066" '6.合計		
        i_sql = i_sql + ", tb1.J0111 As tb1_J0111" '1.船員保険		
        i_sql = i_sql + ", tb1.J0112 As tb1_J0112" '2.被保険者（特定被保険者）		
        i_sql = i_sql + ", tb1.J0113 As tb1_J0113" '3.被保険者（特定被扶養者）		
        i_sql = i_sql + ", tb1.J0114 As tb1_J0114" '4.被扶養者（特定被保険者に扶養されている者）		
        i_sql = i_sql + ", tb1.J0115 As tb1_J0115" '5.被扶養者（上記以外）		
        i_sql = i_sql + ", tb1.J0121 As tb1_J0121" '1.協会けんぽ		
        i_sql = i_sql + ", tb1.J0122 As tb1_J0122" '2.被保険者（特定被保険者）		
        i_sql = i_sql + ", tb1.J0123 As tb1_J0123" '3.被保険者（特定被扶養者）		
        i_sql = i_sql + ", tb1.J0124 As tb1_J0124" '4.被扶養者（特定被保険者に扶養されている者）		
        i_sql = i_sql + ", tb1.J0125 As tb1_J0125" '5.被扶養者（上記以外）		
        i_sql = i_sql + ", tb1.J0151 As tb1_J0151" '1.国保特別会計		
        i_sql = i_sql + ", tb1.J0152 As tb1_J0152" '2.国保特別会計（特定国保被保険者）		
        i_sql = i_sql + ", tb1.J0153 As tb1_J0153" '3.国保特別会計（特定国保被扶養者）		
        i_sql = i_sql + ", tb1.J0154 As tb1_J0154" '4.国保特別会計（特定被保険者に扶養されている者）		
        i_sql = i_sql + ", tb1.J0155 As tb1_J0155" '5.国保特別会計（上記以外）		
        i_sql = i_sql + ", tb1.J0161 As tb1_J0161" '1.（１）～（５）の国保被保険者		
        i_sql = i_sql + ", tb1.J0162 As tb1_J0162" '2.同一保険者による国保（合算）		
        i_sql = i_sql + ", tb1.J0163 As tb1_J0163" '3.同一保険者による後期高齢		
        i_sql = i_sql + ", tb1.J0164 As tb1_J0164" '4.退職者数		
        i_sql = i_sql + ", tb1.J0165 As tb1_J0165" '5.（国保＋後期）－退職者数		
        i_sql = i_sql + " FROM JISY06 As tb1 "

        i_sql = i_sql + " where "
        i_sql = i_sql + "tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND "
        i_sql = i_sql + "tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND "
        ' SQL AND binds tighter than OR, so this reads (HCD matches AND g選択=0) OR (master SEL=1
        ' AND g選択=1); with g選択=0 the second branch becomes 0=1 and is always false.
        i_sql = i_sql + "((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND "
        ' Regardless of g選択, only insurer numbers 1 to 299 with DIV 01 are checked.
        i_sql = i_sql + "tb1.HCD between 001 AND 299 AND "
        i_sql = i_sql + "tb1.DIV=01 "

        J05HCHK = False
        Try
            dr = dbj.ExecuteSql2(i_sql)
            If dr.HasRows() Then

                Do Until Not (dr.Read())
                    Dim w_nendo As Date = dr("tb1_NENDO")

                    ' Each fetched row takes the next column of HJERRW, so OUTCNT must hold the
                    ' last used column before this call.
                    OUTCNT = OUTCNT + 1

                    '量的ｴﾗｰﾃｰﾌﾞﾙのＲｗの定義変更
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = dr("tb1_NENDO") '年度

                    ' A null month is stored as an empty string so the cell is never DBNull.
                    If IsDBNull(dr("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI") '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr("tb1_TCD") '都道府県番号
                    HJERRW(3, OUTCNT) = dr("tb1_HCD") '保険者番号
                    HJERRW(4, OUTCNT) = "9"
                    HJERRW(5, OUTCNT) = "様式第５（補助表）"

                    HJERRW(6, OUTCNT) = "EJ05201"
                    ' Each check k (0 to 9) uses four rows 80 apart: code at 6+k, stated total at
                    ' 86+k, computed sum at 166+k, mark at 246+k; for check EJ05201 these are 6,
                    ' 86, 166, 246. Values are formatted with a thousands separator, so 12345
                    ' becomes "12,345".
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0011") + 0).ToString("#,0") '1.国保特別会計	
                    HJERRW(166, OUTCNT) = Val(dr("tb1_J0012") + dr("tb1_J0013") + dr("tb1_J0016") + 0).ToString("#,0") '6.合計	
                    ' The mark is ○ only when the total equals the sum of its parts; for J0011=100
                    ' and J0012=60, J0013=30, J0016=10 the sum is 100, giving ○, and a J0011 of 99
                    ' gives ×.
                    HJERRW(246, OUTCNT) = If(dr("tb1_J0011") + 0 = dr("tb1_J0012") + dr("tb1_J0013") + dr("tb1_J0016") + 0, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ05202"
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0012") + 0).ToString("#,0")
                    ' Unlike the plain sums, this check subtracts J0072 and adds J0092: with
                    ' J0032=50, J0072=5, J0092=3 the computed value is 48, so J0012 must equal 48
                    ' for ○.
                    HJERRW(167, OUTCNT) = Val(dr("tb1_J0032") - dr("tb1_J0072") + dr("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0012") + 0 = dr("tb1_J0032") - dr("tb1_J0072") + dr("tb1_J0092") + 0, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ05203"
                    ' Same pattern as EJ05202 applied to the J0022, J0042, J0082 and J0102
                    ' columns.
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(dr("tb1_J0042") - dr("tb1_J0082") + dr("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0022") + 0 = dr("tb1_J0042") - dr("tb1_J0082") + dr("tb1_J0102") + 0, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ05204"
                    HJERRW(89, OUTCNT) = Val(dr("tb1_J0021") + 0).ToString("#,0") '1.後期高齢者	
                    ' J0022 is used both as the total in EJ05203 and as a part of this sum.
                    HJERRW(169, OUTCNT) = Val(dr("tb1_J0022") + dr("tb1_J0023") + dr("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(dr("tb1_J0021") + 0 = dr("tb1_J0022") + dr("tb1_J0023") + dr("tb1_J0026") + 0, "○", "×")
                    HJERRW(10, OUTCNT) = "EJ05205"
                    HJERRW(90, OUTCNT) = Val(dr("tb1_J0051") + 0).ToString("#,0") '1.協会けんぽ	
                    HJERRW(170, OUTCNT) = Val(dr("tb1_J0052") + dr("tb1_J0053") + dr("tb1_J0056") + 0).ToString("#,0") '6.合計	
                    HJERRW(250, OUTCNT) = If(dr("tb1_J0051") + 0 = dr("tb1_J0052") + dr("tb1_J0053") + dr("tb1_J0056") + 0, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ05206"
                    HJERRW(91, OUTCNT) = Val(dr("tb1_J0061") + 0).ToString("#,0") '1.船員保険	
                    HJERRW(171, OUTCNT) = Val(dr("tb1_J0062") + dr("tb1_J0063") + dr("tb1_J0066") + 0).ToString("#,0") '6.合計	
                    HJERRW(251, OUTCNT) = If(dr("tb1_J0061") + 0 = dr("tb1_J0062") + dr("tb1_J0063") + dr("tb1_J0066") + 0, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ05207"
                    HJERRW(92, OUTCNT) = Val(dr("tb1_J0111") + 0).ToString("#,0") '1.船員保険	
                    ' Checks EJ05207 to EJ05210 each add four breakdown columns instead of three.
                    HJERRW(172, OUTCNT) = Val(dr("tb1_J0112") + dr("tb1_J0113") + dr("tb1_J0114") + dr("tb1_J0115") + 0).ToString("#,0") '5.被扶養者（上記以外）	
                    HJERRW(252, OUTCNT) = If(dr("tb1_J0111") + 0 = dr("tb1_J0112") + dr("tb1_J0113") + dr("tb1_J0114") + dr("tb1_J0115") + 0, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ05208"
                    HJERRW(93, OUTCNT) = Val(dr("tb1_J0121") + 0).ToString("#,0") '1.協会けんぽ	
                    HJERRW(173, OUTCNT) = Val(dr("tb1_J0122") + dr("tb1_J0123") + dr("tb1_J0124") + dr("tb1_J0125") + 0).ToString("#,0") '5.被扶養者（上記以外）	
                    HJERRW(253, OUTCNT) = If(dr("tb1_J0121") + 0 = dr("tb1_J0122") + dr("tb1_J0123") + dr("tb1_J0124") + dr("tb1_J0125") + 0, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ05209"
                    HJERRW(94, OUTCNT) = Val(dr("tb1_J0151") + 0).ToString("#,0") '1.国保特別会計	
                    HJERRW(174, OUTCNT) = Val(dr("tb1_J0152") + dr("tb1_J0153") + dr("tb1_J0154") + dr("tb1_J0155") + 0).ToString("#,0") '5.国保特別会計（上記以外）	
                    HJERRW(254, OUTCNT) = If(dr("tb1_J0151") + 0 = dr("tb1_J0152") + dr("tb1_J0153") + dr("tb1_J0154") + dr("tb1_J0155") + 0, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ05210"
                    HJERRW(95, OUTCNT) = Val(dr("tb1_J0161") + 0).ToString("#,0") '1.（１）～（５）の国保被保険者	
                    HJERRW(175, OUTCNT) = Val(dr("tb1_J0162") + dr("tb1_J0163") + dr("tb1_J0164") + dr("tb1_J0165") + 0).ToString("#,0") '5.（国保＋後期）－退職者数	
                    HJERRW(255, OUTCNT) = If(dr("tb1_J0161") + 0 = dr("tb1_J0162") + dr("tb1_J0163") + dr("tb1_J0164") + dr("tb1_J0165") + 0, "○", "×")

                Loop
            End If
            ' The reader is released and cleared here so the Finally block does not dispose it a
            ' second time; when an exception occurs, Finally releases it instead.
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J05HCHK " + ex.Message, ex)
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
        J05HCHK = True
    End Function
#End Region
End Class
