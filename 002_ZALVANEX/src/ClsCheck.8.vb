' Cross-checks paired figures from the GETUB0 and GETUB02 tables for the year, month and
' prefecture held in global settings, and for one insurer or every insurer selected in 保険者マスタ.
' Each joined row is appended as a new record of the shared GETUERRW array, with OUTCNT as the
' shared row counter. Besides its key columns, each record holds checks laid out in four parallel
' bands: the check code at slot n, the left value at n+84, the right value at n+168, and the ○/×
' result at n+252. Any failure is rethrown with the method name as a prefix.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsCheck
#Region "Declare"
    '''<history>
    '''''''''''''''''''''''''''''''''''''''''''''''''''
    '''   クラス   : ClsCheck
    '''   処理名   : GB0CHK82
    '''   機能     : 健康保険特例者B表(受診者)
    Public Function GB0CHK82(ByVal g選択 As Integer) As Boolean
        ' The reader is declared outside the Try so that Finally can still dispose it when the
        ' query or a read throws.
        Dim tmpRds As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim sintyear As Date
        ' Holds the month number of TUKI, not a sum.
        Dim bikyu_syukei As Decimal
        ' Set to 22 or 21 for each row; it drives the label in column 5.
        Dim tyousa_syubetu As Decimal

        ' Every column gets a tb1_ or tb2_ alias, so the reader can fetch values from both tables
        ' by distinct names.
        strSQL = "SELECT "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TUKI As tb1_TUKI"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.G0B179 As tb1_G0B179"
        strSQL += ", tb1.G0B181 As tb1_G0B181"
        strSQL += ", tb1.G0B175 As tb1_G0B175"
        strSQL += ", tb1.G0B186 As tb1_G0B186"
        strSQL += ", tb1.G0B200 As tb1_G0B200"
        strSQL += ", tb1.G0B108 As tb1_G0B108"
        strSQL += ", tb1.G0B109 As tb1_G0B109"
        strSQL += ", tb1.G0B111 As tb1_G0B111"
        strSQL += ", tb1.G0B112 As tb1_G0B112"
        strSQL += ", tb1.G0B072 As tb1_G0B072"
        strSQL += ", tb1.G0B115 As tb1_G0B115"
        strSQL += ", tb1.GYB7_1 As tb1_GYB7_1"
        strSQL += ", tb1.G0B073 As tb1_G0B073"
        strSQL += ", tb1.G0B125 As tb1_G0B125"
        strSQL += ", tb1.GYB7_2 As tb1_GYB7_2"
        strSQL += ", tb1.G0B075 As tb1_G0B075"
        strSQL += ", tb1.G0B135 As tb1_G0B135"
        strSQL += ", tb1.GYB8_1 As tb1_GYB8_1"
        strSQL += ", tb1.G0B152 As tb1_G0B152"
        strSQL += ", tb1.G0B160 As tb1_G0B160"
        strSQL += ", tb1.GYB9_1 As tb1_GYB9_1"
        strSQL += ", tb1.G0B123 As tb1_G0B123"
        strSQL += ", tb1.G0B118 As tb1_G0B118"
        strSQL += ", tb1.G0B133 As tb1_G0B133"
        strSQL += ", tb1.G0B128 As tb1_G0B128"
        strSQL += ", tb1.G0B140 As tb1_G0B140"
        strSQL += ", tb1.G0B154 As tb1_G0B154"
        strSQL += ", tb1.G0B077 As tb1_G0B077"
        strSQL += ", tb1.G0B078 As tb1_G0B078"
        strSQL += ", tb1.G0B079 As tb1_G0B079"
        strSQL += ", tb2.G0B248 As tb2_G0B248"
        strSQL += ", tb2.G0B284 As tb2_G0B284"
        strSQL += ", tb2.G0B250 As tb2_G0B250"
        strSQL += ", tb2.G0B258 As tb2_G0B258"
        strSQL += ", tb2.G0B251 As tb2_G0B251"
        strSQL += ", tb2.G0B287 As tb2_G0B287"
        strSQL += ", tb2.G0B220 As tb2_G0B220"
        strSQL += ", tb2.G0B231 As tb2_G0B231"
        strSQL += ", tb2.G0B333 As tb2_G0B333"
        strSQL += ", tb2.G0B249 As tb2_G0B249"
        strSQL += ", tb2.G0B334 As tb2_G0B334"
        strSQL += ", tb2.G0B253 As tb2_G0B253"
        strSQL += " FROM GETUB0 As tb1 "
        ' The inner join on all four keys keeps a row only when both tables have a record for the
        ' same year, month, prefecture and insurer.
        strSQL += " INNER JOIN GETUB02 As tb2 " &
                  "On tb1.NENDO =  tb2.NENDO AND tb1.TUKI =  tb2.TUKI AND tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD"
        ' g選択 is spliced in as a literal, so only one branch is active. With g選択=0 the clause
        ' becomes "0=0 AND tb1.HCD=<insurer>", which limits the query to one insurer. With g選択=1
        ' it becomes "1=1 AND (select SEL …)=1", which takes every insurer flagged in 保険者マスタ. The
        ' HCD filter then keeps only numbers 300 to 888.
        strSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" & " OR (" & g選択 & "=1 AND (" &
                 "select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND (tb1.HCD between 300 AND 887 OR tb1.HCD=888) "

        '戻り値
        GB0CHK82 = False

        Try
            ' The reader must be read in order, because the loop advances it with Read and fetches
            ' columns by alias.
            tmpRds = dbj.ExecuteSql2(strSQL)
            ' When there are no rows, nothing is appended, OUTCNT is left unchanged and the
            ' function still returns True.
            If tmpRds.HasRows Then
                ' Per row, the month is taken from TUKI: an April TUKI formats as yyyy0401,
                ' Substring(4,2) gives "04", and the implicit conversion stores 4. The type
                ' becomes 22 only when that month is 4 or 5 and the NENDO year differs from the
                ' TUKI year; every other case gives 21.
                Do While tmpRds.Read()
                    '年度
                    sintyear = tmpRds("tb1_NENDO")
                    '請求月
                    bikyu_syukei = Date.Parse(tmpRds("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2)
                    '一般査定の有無
                    tyousa_syubetu = If(((bikyu_syukei = 4) Or (bikyu_syukei = 5)) And (Date.Parse(tmpRds("tb1_NENDO")).ToString("yyyy") <> Date.Parse(tmpRds("tb1_TUKI")).ToString("yyyy")), 22, 21)

                    ' OUTCNT is incremented before writing, so the new record follows whatever
                    ' earlier calls left in the shared array.
                    OUTCNT = OUTCNT + 1 '抽出数更新
                    ' ReDim Preserve can grow only the last dimension, so the slot count stays
                    ' fixed at 0–400 and the row dimension grows by one for each record.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Columns 0 to 3 hold the record key: NENDO and TUKI as yyyy/MM/dd text, then
                    ' TCD and HCD.
                    GETUERRW(0, OUTCNT) = Date.Parse(tmpRds("tb1_NENDO")).ToString("yyyy/MM/dd")

                    If Not IsDBNull(tmpRds("tb1_TUKI")) Then
                        ' TUKI was already parsed above, so here only the text written for a null
                        ' value differs.
                        GETUERRW(1, OUTCNT) = Date.Parse(tmpRds("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If

                    GETUERRW(2, OUTCNT) = tmpRds("tb1_TCD")
                    GETUERRW(3, OUTCNT) = tmpRds("tb1_HCD")
                    '4/5なら審査（１月→ーから１月時点の査定内訳を抽出）
                    GETUERRW(4, OUTCNT) = If(((bikyu_syukei = 4) Or (bikyu_syukei = 5)) And (Date.Parse(tmpRds("tb1_NENDO")).ToString("yyyy") <> Date.Parse(tmpRds("tb1_TUKI")).ToString("yyyy")), 22, 21)
                    ' Type 21 is labelled 事業月報Ｂ表 and type 22 is labelled 前年度事業月報Ｂ表.
                    GETUERRW(5, OUTCNT) = If(tyousa_syubetu = 21, "事業月報Ｂ表", "前年度事業月報Ｂ表")
                    ' The NENDO cutoff picks both the check code and the left-hand column: G0B250
                    ' under EGBC217 on or after the cutoff, and G0B248 under EGBC206 before it.
                    If tmpRds("tb1_NENDO") >= "2020/01/01" Then
                        GETUERRW(8, OUTCNT) = "EGBC217"
                        ' Val followed by "#,0" renders a number with thousands separators, for
                        ' example 12345 becomes "12,345". These strings are for display only.
                        GETUERRW(92, OUTCNT) = Val(tmpRds("tb2_G0B250")).ToString("#,0")
                        GETUERRW(176, OUTCNT) = Val(tmpRds("tb2_G0B284")).ToString("#,0")
                        ' The ○/× result compares the raw field values, not the formatted strings
                        ' in slots 92 and 176.
                        GETUERRW(260, OUTCNT) = If(tmpRds("tb2_G0B250") = tmpRds("tb2_G0B284"), "○", "×")
                    Else
                        GETUERRW(8, OUTCNT) = "EGBC206"
                        GETUERRW(92, OUTCNT) = Val(tmpRds("tb2_G0B248")).ToString("#,0")
                        GETUERRW(176, OUTCNT) = Val(tmpRds("tb2_G0B284")).ToString("#,0")
                        GETUERRW(260, OUTCNT) = If(tmpRds("tb2_G0B248") = tmpRds("tb2_G0B284"), "○", "×")
                    End If

                    ' 131-132
                    '人数計(加入者数）
                    GETUERRW(9, OUTCNT) = "EGBC213"
                    ' EGBC213 (slot 9) always compares G0B250 with G0B258, whatever the year.
                    GETUERRW(93, OUTCNT) = Val(tmpRds("tb2_G0B250")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(tmpRds("tb2_G0B258")).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(tmpRds("tb2_G0B250") = tmpRds("tb2_G0B258"), "○", "×")
                    ' The same cutoff as above switches the left-hand column between G0B253
                    ' (EGBC218) and G0B251 (EGBC207).
                    If tmpRds("tb1_NENDO") >= "2020/01/01" Then
                        GETUERRW(10, OUTCNT) = "EGBC218"
                        GETUERRW(94, OUTCNT) = Val(tmpRds("tb2_G0B253")).ToString("#,0")
                        GETUERRW(178, OUTCNT) = Val(tmpRds("tb2_G0B287")).ToString("#,0")
                        GETUERRW(262, OUTCNT) = If(tmpRds("tb2_G0B253") = tmpRds("tb2_G0B287"), "○", "×")
                    Else
                        GETUERRW(10, OUTCNT) = "EGBC207"
                        GETUERRW(94, OUTCNT) = Val(tmpRds("tb2_G0B251")).ToString("#,0")
                        GETUERRW(178, OUTCNT) = Val(tmpRds("tb2_G0B287")).ToString("#,0")
                        GETUERRW(262, OUTCNT) = If(tmpRds("tb2_G0B251") = tmpRds("tb2_G0B287"), "○", "×")
                    End If


                    '除外数
                    GETUERRW(11, OUTCNT) = "EGBC210"
                    ' EGBC210 (slot 11) compares G0B220 with G0B231.
                    GETUERRW(95, OUTCNT) = Val(tmpRds("tb2_G0B220")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(tmpRds("tb2_G0B231")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(tmpRds("tb2_G0B220") = tmpRds("tb2_G0B231"), "○", "×")


                    '医科
                    '１０＋３０＋５０＋６０＋７０＋８０＋９０＝20＋40
                    '12
                    GETUERRW(21, OUTCNT) = "EGBC205"
                    GETUERRW(105, OUTCNT) = Val(tmpRds("tb1_G0B179")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(tmpRds("tb1_G0B181")).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(tmpRds("tb1_G0B179") = tmpRds("tb1_G0B181"), "○", "×")

                    '14
                    GETUERRW(23, OUTCNT) = "EGBC208"
                    GETUERRW(107, OUTCNT) = Val(tmpRds("tb1_G0B175")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(tmpRds("tb1_G0B186")).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(tmpRds("tb1_G0B175") = tmpRds("tb1_G0B186"), "○", "×")

                    '16
                    GETUERRW(25, OUTCNT) = "EGBC209"
                    ' EGBC209 reuses G0B179, the same left value as EGBC205, but checks it against
                    ' G0B200.
                    GETUERRW(109, OUTCNT) = Val(tmpRds("tb1_G0B179")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(tmpRds("tb1_G0B200")).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(tmpRds("tb1_G0B179") = tmpRds("tb1_G0B200"), "○", "×")

                    '17
                    GETUERRW(26, OUTCNT) = "EGBC214"
                    GETUERRW(110, OUTCNT) = Val(tmpRds("tb1_G0B108")).ToString("#,0")
                    ' The right value is the sum of three fields. For example, G0B108=100 against
                    ' 40+30+30 gives ○.
                    GETUERRW(194, OUTCNT) = Val(tmpRds("tb1_G0B109") + tmpRds("tb1_G0B111") + tmpRds("tb1_G0B112")).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(tmpRds("tb1_G0B108") = (tmpRds("tb1_G0B109") + tmpRds("tb1_G0B111") + tmpRds("tb1_G0B112")), "○", "×")

                    '18
                    GETUERRW(27, OUTCNT) = "EGBC200"
                    GETUERRW(111, OUTCNT) = Val(tmpRds("tb1_G0B072")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(tmpRds("tb1_G0B115")).ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(tmpRds("tb1_G0B072") = tmpRds("tb1_G0B115"), "○", "×")

                    '19
                    GETUERRW(28, OUTCNT) = "EGBC201"
                    GETUERRW(112, OUTCNT) = Val(tmpRds("tb1_G0B073")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(tmpRds("tb1_G0B125")).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(tmpRds("tb1_G0B073") = tmpRds("tb1_G0B125"), "○", "×")

                    '20
                    GETUERRW(29, OUTCNT) = "EGBC202"
                    GETUERRW(113, OUTCNT) = Val(tmpRds("tb1_G0B075")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(tmpRds("tb1_G0B135")).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(tmpRds("tb1_G0B075") = tmpRds("tb1_G0B135"), "○", "×")

                    '21
                    GETUERRW(30, OUTCNT) = "EGBC203"
                    GETUERRW(114, OUTCNT) = Val(tmpRds("tb1_G0B152")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(tmpRds("tb1_G0B160")).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(tmpRds("tb1_G0B152") = tmpRds("tb1_G0B160"), "○", "×")

                    '26.一般点数
                    GETUERRW(35, OUTCNT) = "EGBC215"
                    GETUERRW(119, OUTCNT) = Val(tmpRds("tb1_G0B123")).ToString("#,0")
                    GETUERRW(203, OUTCNT) = Val(tmpRds("tb1_G0B118")).ToString("#,0")
                    ' This check passes when G0B123 does not exceed G0B118, rather than requiring
                    ' equality. For example, 80 against 100 gives ○.
                    GETUERRW(287, OUTCNT) = If(tmpRds("tb1_G0B123") <= tmpRds("tb1_G0B118"), "○", "×")
                    '27.高額点数
                    GETUERRW(36, OUTCNT) = "EGBC216"
                    GETUERRW(120, OUTCNT) = Val(tmpRds("tb1_G0B133")).ToString("#,0")
                    GETUERRW(204, OUTCNT) = Val(tmpRds("tb1_G0B128")).ToString("#,0")
                    ' As with EGBC215, this check passes when G0B133 is at most G0B128.
                    GETUERRW(288, OUTCNT) = If(tmpRds("tb1_G0B133") <= tmpRds("tb1_G0B128"), "○", "×")

                    '7.計包括対象点数
                    GETUERRW(37, OUTCNT) = "EGBC204"
                    GETUERRW(121, OUTCNT) = Val(tmpRds("tb1_G0B140")).ToString("#,0")
                    ' The right value is the sum of G0B154, G0B077, G0B078 and G0B079, and the
                    ' result is ○ only when G0B140 equals that total.
                    GETUERRW(205, OUTCNT) = Val(tmpRds("tb1_G0B154") + tmpRds("tb1_G0B077") + tmpRds("tb1_G0B078") + tmpRds("tb1_G0B079")).ToString("#,0")
                    GETUERRW(289, OUTCNT) = If(tmpRds("tb1_G0B140") = (tmpRds("tb1_G0B154") + tmpRds("tb1_G0B077") + tmpRds("tb1_G0B078") + tmpRds("tb1_G0B079")), "○", "×")

                    '1.被保険者数
                    GETUERRW(38, OUTCNT) = "EGBC211"
                    ' EGBC211 compares G0B248 with G0B333, and EGBC212 below compares G0B249 with
                    ' G0B334. Together they fill the last slots used, 38 and 39 of each band.
                    GETUERRW(122, OUTCNT) = Val(tmpRds("tb2_G0B248")).ToString("#,0")
                    GETUERRW(206, OUTCNT) = Val(tmpRds("tb2_G0B333")).ToString("#,0")
                    GETUERRW(290, OUTCNT) = If(tmpRds("tb2_G0B248") = tmpRds("tb2_G0B333"), "○", "×")
                    '2.被扶養者数
                    GETUERRW(39, OUTCNT) = "EGBC212"
                    GETUERRW(123, OUTCNT) = Val(tmpRds("tb2_G0B249")).ToString("#,0")
                    GETUERRW(207, OUTCNT) = Val(tmpRds("tb2_G0B334")).ToString("#,0")
                    GETUERRW(291, OUTCNT) = If(tmpRds("tb2_G0B249") = tmpRds("tb2_G0B334"), "○", "×")

                Loop
            End If
            ' Setting the reader to Nothing after disposing it stops Finally from disposing it a
            ' second time.
            tmpRds.Dispose()
            tmpRds = Nothing
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is added
            ' to the message.
            Throw New Exception("GB0CHK82 " & ex.Message, ex)
        Finally
            ' This disposes the reader only on the exception path, where the lines above were
            ' skipped.
            If Not tmpRds Is Nothing Then tmpRds.Dispose()
        End Try

        ' The method returns True whenever it completes; every failure surfaces as an exception
        ' instead of False.
        Return True

    End Function
#End Region

End Class
