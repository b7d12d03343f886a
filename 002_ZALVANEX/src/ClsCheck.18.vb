' Runs one pass of cross-field consistency checks on monthly report rows and appends one result
' column per row to the shared grid GETUERRW. The SQL filter is built from shared values (gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), so they must be set before the call. The row counter OUTCNT is
' kept across calls, so repeated calls keep appending after the columns already filled. Each row
' gets header fields and thirty checks; every check stores a code, the reported value, the value
' it is compared with, and a ○ or × mark.
Imports System
Imports System.Data.Odbc
Imports Owin
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Entity.Validation

Partial Public Class ClsCheck
    ''' <summary>
    ''' g選択 picks the scope: 0 checks the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 checks every insurer
    ''' whose master row has SEL=1, and any other value matches no rows. Exceptions are rethrown
    ''' with the method name prefixed, so a normal return is always True.
    ''' </summary>
    Public Function GF0CHK521(ByVal g選択 As Integer) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        'SQL文作成 
        sqlstr = "SELECT "
        ' Each column gets an alias with a tb1_ or tb4_ prefix, and the reader loop reads values
        ' by these aliases. Renaming a column here means changing the matching dr.Item key below,
        ' or that read fails at run time.
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ", tb1.TUKI As tb1_TUKI"
        sqlstr &= ", tb1.TCD As tb1_TCD"
        sqlstr &= ", tb1.HCD As tb1_HCD"
        sqlstr &= ", tb1.G0F068 As tb1_G0F068"
        sqlstr &= ", tb1.G0F065 As tb1_G0F065"
        sqlstr &= ", tb1.G0F066 As tb1_G0F066"
        sqlstr &= ", tb1.G0F067 As tb1_G0F067"
        sqlstr &= ", tb1.G0F074 As tb1_G0F074"
        sqlstr &= ", tb1.G0F071 As tb1_G0F071"
        sqlstr &= ", tb1.G0F072 As tb1_G0F072"
        sqlstr &= ", tb1.G0F073 As tb1_G0F073"
        sqlstr &= ", tb1.G0F080 As tb1_G0F080"
        sqlstr &= ", tb1.G0F077 As tb1_G0F077"
        sqlstr &= ", tb1.G0F078 As tb1_G0F078"
        sqlstr &= ", tb1.G0F079 As tb1_G0F079"
        sqlstr &= ", tb1.G0F070 As tb1_G0F070"
        sqlstr &= ", tb1.G0F069 As tb1_G0F069"
        sqlstr &= ", tb1.G0F126 As tb1_G0F126"
        sqlstr &= ", tb1.G0F082 As tb1_G0F082"
        sqlstr &= ", tb1.G0F081 As tb1_G0F081"
        sqlstr &= ", tb1.G0F122 As tb1_G0F122"
        sqlstr &= ", tb1.G0F128 As tb1_G0F128"
        sqlstr &= ", tb1.G0F086 As tb1_G0F086"
        sqlstr &= ", tb1.G0F083 As tb1_G0F083"
        sqlstr &= ", tb1.G0F084 As tb1_G0F084"
        sqlstr &= ", tb1.G0F085 As tb1_G0F085"
        sqlstr &= ", tb1.G0F093 As tb1_G0F093"
        sqlstr &= ", tb1.G0F090 As tb1_G0F090"
        sqlstr &= ", tb1.G0F091 As tb1_G0F091"
        sqlstr &= ", tb1.G0F092 As tb1_G0F092"
        sqlstr &= ", tb1.G0F100 As tb1_G0F100"
        sqlstr &= ", tb1.G0F097 As tb1_G0F097"
        sqlstr &= ", tb1.G0F098 As tb1_G0F098"
        sqlstr &= ", tb1.G0F099 As tb1_G0F099"
        sqlstr &= ", tb1.G0F088 As tb1_G0F088"
        sqlstr &= ", tb1.G0F087 As tb1_G0F087"
        sqlstr &= ", tb1.G0F129 As tb1_G0F129"
        sqlstr &= ", tb1.G0F102 As tb1_G0F102"
        sqlstr &= ", tb1.G0F101 As tb1_G0F101"
        sqlstr &= ", tb1.G0F125 As tb1_G0F125"
        sqlstr &= ", tb1.G0F131 As tb1_G0F131"
        sqlstr &= ", tb1.G0F075 As tb1_G0F075"
        sqlstr &= ", tb1.G0F094 As tb1_G0F094"
        sqlstr &= ", tb1.G0F076 As tb1_G0F076"
        sqlstr &= ", tb1.G0F127 As tb1_G0F127"
        sqlstr &= ", tb1.G0F095 As tb1_G0F095"
        sqlstr &= ", tb1.G0F130 As tb1_G0F130"
        sqlstr &= ", tb1.G0F120 As tb1_G0F120"
        sqlstr &= ", tb1.G0F121 As tb1_G0F121"
        sqlstr &= ", tb1.G0F123 As tb1_G0F123"
        sqlstr &= ", tb1.G0F124 As tb1_G0F124"
        sqlstr &= ", tb1.G0F211 As tb1_G0F211"
        sqlstr &= ", tb1.G0F212 As tb1_G0F212"
        ' Only GETUF0 (tb1) and GETUF04 (tb4) supply values to the checks.
        sqlstr &= ", tb4.G0F519 As tb4_G0F519"
        sqlstr &= ", tb4.G0F516 As tb4_G0F516"
        sqlstr &= ", tb4.G0F517 As tb4_G0F517"
        sqlstr &= ", tb4.G0F518 As tb4_G0F518"
        sqlstr &= ", tb4.G0F527 As tb4_G0F527"
        sqlstr &= ", tb4.G0F524 As tb4_G0F524"
        sqlstr &= ", tb4.G0F525 As tb4_G0F525"
        sqlstr &= ", tb4.G0F526 As tb4_G0F526"
        sqlstr &= ", tb4.G0F535 As tb4_G0F535"
        sqlstr &= ", tb4.G0F532 As tb4_G0F532"
        sqlstr &= ", tb4.G0F533 As tb4_G0F533"
        sqlstr &= ", tb4.G0F534 As tb4_G0F534"
        sqlstr &= ", tb4.G0F523 As tb4_G0F523"
        sqlstr &= ", tb4.G0F520 As tb4_G0F520"
        sqlstr &= ", tb4.G0F522 As tb4_G0F522"
        sqlstr &= ", tb4.G0F531 As tb4_G0F531"
        sqlstr &= ", tb4.G0F530 As tb4_G0F530"
        sqlstr &= ", tb4.G0F539 As tb4_G0F539"
        sqlstr &= ", tb4.G0F536 As tb4_G0F536"
        sqlstr &= ", tb4.G0F537 As tb4_G0F537"
        sqlstr &= ", tb4.G0F538 As tb4_G0F538"
        sqlstr &= ", tb4.G0F528 As tb4_G0F528"
        sqlstr &= ", tb4.G0F529 As tb4_G0F529"
        sqlstr &= ", tb4.G0F521 As tb4_G0F521"
        sqlstr &= ", tb4.G0F325 As tb4_G0F325"
        sqlstr &= ", tb4.G0F326 As tb4_G0F326"
        sqlstr &= ", tb4.G0F331 As tb4_G0F331"
        sqlstr &= ", tb4.G0F332 As tb4_G0F332"

        ' GETUF0 is the driving table, and rows from the other tables are matched to it on TCD,
        ' HCD and TUKI.
        sqlstr &= " FROM GETUF0 As tb1 "

        ' GETUF02 and GETUF03 add no selected columns and act only as filters. Because these are
        ' inner joins, a tb1 row is dropped unless all three joined tables have a row with the
        ' same TCD, HCD and TUKI.
        sqlstr &= " INNER JOIN GETUF02 As tb2 On tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.TUKI =  tb2.TUKI"
        sqlstr &= " INNER JOIN GETUF03 As tb3 On tb1.TCD =  tb3.TCD AND tb1.HCD =  tb3.HCD AND tb1.TUKI =  tb3.TUKI"
        sqlstr &= " INNER JOIN GETUF04 As tb4 On tb1.TCD =  tb4.TCD AND tb1.HCD =  tb4.HCD AND tb1.TUKI =  tb4.TUKI"

        ' g選択 is pasted in as a literal, so with 0 the text reads "0=0 AND tb1.HCD=..." OR "0=1
        ' AND ...", and only the first branch can hold. The HCD test keeps codes below 300 or
        ' above 888: for example 299 and 889 pass, while 300 and 888 are excluded. The TUKI lower
        ' bound means a gﾈﾝｹﾞﾂ before 2008/07/01 yields no rows.
        sqlstr &= " where tb1.TUKI >= '2008/07/01' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" _
                                  & " OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND (tb1.HCD<300 OR tb1.HCD>888) "

        ' Set before the Try, but the Catch rethrows, so a caller never receives this False.
        GF0CHK521 = False

        Try

            ' The returned object is used as an OdbcDataReader. It must be disposed on every path,
            ' which is why both the end of the Try and the Finally block dispose it.
            dr = dbj.ExecuteSql2(sqlstr)

            ' With no rows, the loop is skipped, and OUTCNT and GETUERRW stay exactly as they
            ' were.
            If dr.HasRows = True Then

                Do Until dr.Read = False
                    '事業月（年度）
                    Dim NENDO As Date = dr.Item("tb1_NENDO")
                    ' OUTCNT is the index of the column this row fills, so every row read adds
                    ' exactly one column after any left by earlier calls.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the 0..400 slot range
                    ' stays fixed and the column count grows by one per row. Earlier columns keep
                    ' their contents.
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    ' Only NENDO and TUKI are formatted as dates, for example 2009/04/01. NENDO is
                    ' parsed without a null check, while TUKI falls back to an empty string when
                    ' it is DBNull.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(dr.Item("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(dr.Item("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(dr.Item("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    ' Slots 2 and 3 copy the prefecture and insurer keys that the SQL filtered on,
                    ' so each result column can be traced to its source row.
                    GETUERRW(2, OUTCNT) = dr.Item("tb1_TCD")
                    GETUERRW(3, OUTCNT) = dr.Item("tb1_HCD")
                    ' The constant 62 and the fixed form label are written identically for every
                    ' column this method produces.
                    GETUERRW(4, OUTCNT) = 62
                    GETUERRW(5, OUTCNT) = "事業月報Ｆ表（２）"
                    ' The check slots follow a fixed offset: slot i holds the code, i+84 the
                    ' reported value, i+168 the expected value and i+252 the mark. For EGFC026
                    ' with G0F065=10, G0F066=20 and G0F067=5, the expected sum is 35, so G0F068=35
                    ' gives ○ and 34 gives ×. Format "#,0" adds thousands separators, so 1234567
                    ' is shown as 1,234,567.
                    GETUERRW(6, OUTCNT) = "EGFC026" : GETUERRW(90, OUTCNT) = Val(dr.Item("tb1_G0F068")).ToString("#,0") : GETUERRW(174, OUTCNT) = Val(dr.Item("tb1_G0F065") + dr.Item("tb1_G0F066") + dr.Item("tb1_G0F067")).ToString("#,0") : GETUERRW(258, OUTCNT) = If(dr.Item("tb1_G0F068") = dr.Item("tb1_G0F065") + dr.Item("tb1_G0F066") + dr.Item("tb1_G0F067"), "○", "×")
                    GETUERRW(7, OUTCNT) = "EGFC027" : GETUERRW(91, OUTCNT) = Val(dr.Item("tb1_G0F074")).ToString("#,0") : GETUERRW(175, OUTCNT) = Val(dr.Item("tb1_G0F071") + dr.Item("tb1_G0F072") + dr.Item("tb1_G0F073")).ToString("#,0") : GETUERRW(259, OUTCNT) = If(dr.Item("tb1_G0F074") = dr.Item("tb1_G0F071") + dr.Item("tb1_G0F072") + dr.Item("tb1_G0F073"), "○", "×")
                    GETUERRW(8, OUTCNT) = "EGFC028" : GETUERRW(92, OUTCNT) = Val(dr.Item("tb1_G0F080")).ToString("#,0") : GETUERRW(176, OUTCNT) = Val(dr.Item("tb1_G0F077") + dr.Item("tb1_G0F078") + dr.Item("tb1_G0F079")).ToString("#,0") : GETUERRW(260, OUTCNT) = If(dr.Item("tb1_G0F080") = dr.Item("tb1_G0F077") + dr.Item("tb1_G0F078") + dr.Item("tb1_G0F079"), "○", "×")
                    ' EGFC029 reuses G0F068, the total checked by EGFC026, so a wrong G0F068 can
                    ' mark both checks ×.
                    GETUERRW(9, OUTCNT) = "EGFC029" : GETUERRW(93, OUTCNT) = Val(dr.Item("tb1_G0F070")).ToString("#,0") : GETUERRW(177, OUTCNT) = Val(dr.Item("tb1_G0F068") + dr.Item("tb1_G0F069") + dr.Item("tb1_G0F126")).ToString("#,0") : GETUERRW(261, OUTCNT) = If(dr.Item("tb1_G0F070") = dr.Item("tb1_G0F068") + dr.Item("tb1_G0F069") + dr.Item("tb1_G0F126"), "○", "×")
                    ' EGFC030 likewise reuses G0F080, the total from EGFC028, and adds three more
                    ' parts.
                    GETUERRW(10, OUTCNT) = "EGFC030" : GETUERRW(94, OUTCNT) = Val(dr.Item("tb1_G0F082")).ToString("#,0") : GETUERRW(178, OUTCNT) = Val(dr.Item("tb1_G0F080") + dr.Item("tb1_G0F081") + dr.Item("tb1_G0F122") + dr.Item("tb1_G0F128")).ToString("#,0") : GETUERRW(262, OUTCNT) = If(dr.Item("tb1_G0F082") = dr.Item("tb1_G0F080") + dr.Item("tb1_G0F081") + dr.Item("tb1_G0F122") + dr.Item("tb1_G0F128"), "○", "×")
                    GETUERRW(11, OUTCNT) = "EGFC031" : GETUERRW(95, OUTCNT) = Val(dr.Item("tb1_G0F086")).ToString("#,0") : GETUERRW(179, OUTCNT) = Val(dr.Item("tb1_G0F083") + dr.Item("tb1_G0F084") + dr.Item("tb1_G0F085")).ToString("#,0") : GETUERRW(263, OUTCNT) = If(dr.Item("tb1_G0F086") = dr.Item("tb1_G0F083") + dr.Item("tb1_G0F084") + dr.Item("tb1_G0F085"), "○", "×")
                    GETUERRW(12, OUTCNT) = "EGFC032" : GETUERRW(96, OUTCNT) = Val(dr.Item("tb1_G0F093")).ToString("#,0") : GETUERRW(180, OUTCNT) = Val(dr.Item("tb1_G0F090") + dr.Item("tb1_G0F091") + dr.Item("tb1_G0F092")).ToString("#,0") : GETUERRW(264, OUTCNT) = If(dr.Item("tb1_G0F093") = dr.Item("tb1_G0F090") + dr.Item("tb1_G0F091") + dr.Item("tb1_G0F092"), "○", "×")
                    GETUERRW(13, OUTCNT) = "EGFC033" : GETUERRW(97, OUTCNT) = Val(dr.Item("tb1_G0F100")).ToString("#,0") : GETUERRW(181, OUTCNT) = Val(dr.Item("tb1_G0F097") + dr.Item("tb1_G0F098") + dr.Item("tb1_G0F099")).ToString("#,0") : GETUERRW(265, OUTCNT) = If(dr.Item("tb1_G0F100") = dr.Item("tb1_G0F097") + dr.Item("tb1_G0F098") + dr.Item("tb1_G0F099"), "○", "×")
                    GETUERRW(14, OUTCNT) = "EGFC034" : GETUERRW(98, OUTCNT) = Val(dr.Item("tb1_G0F088")).ToString("#,0") : GETUERRW(182, OUTCNT) = Val(dr.Item("tb1_G0F086") + dr.Item("tb1_G0F087") + dr.Item("tb1_G0F129")).ToString("#,0") : GETUERRW(266, OUTCNT) = If(dr.Item("tb1_G0F088") = dr.Item("tb1_G0F086") + dr.Item("tb1_G0F087") + dr.Item("tb1_G0F129"), "○", "×")
                    GETUERRW(15, OUTCNT) = "EGFC035" : GETUERRW(99, OUTCNT) = Val(dr.Item("tb1_G0F102")).ToString("#,0") : GETUERRW(183, OUTCNT) = Val(dr.Item("tb1_G0F100") + dr.Item("tb1_G0F101") + dr.Item("tb1_G0F125") + dr.Item("tb1_G0F131")).ToString("#,0") : GETUERRW(267, OUTCNT) = If(dr.Item("tb1_G0F102") = dr.Item("tb1_G0F100") + dr.Item("tb1_G0F101") + dr.Item("tb1_G0F125") + dr.Item("tb1_G0F131"), "○", "×")
                    ' Here the check passes when the left value is at most the right. With
                    ' G0F075=5, a G0F069 of 5 gives ○ and 6 gives ×.
                    GETUERRW(16, OUTCNT) = "EGFC039" : GETUERRW(100, OUTCNT) = Val(dr.Item("tb1_G0F069")).ToString("#,0") : GETUERRW(184, OUTCNT) = Val(dr.Item("tb1_G0F075")).ToString("#,0") : GETUERRW(268, OUTCNT) = If(dr.Item("tb1_G0F069") <= dr.Item("tb1_G0F075"), "○", "×")
                    GETUERRW(17, OUTCNT) = "EGFC040" : GETUERRW(101, OUTCNT) = Val(dr.Item("tb1_G0F087")).ToString("#,0") : GETUERRW(185, OUTCNT) = Val(dr.Item("tb1_G0F094")).ToString("#,0") : GETUERRW(269, OUTCNT) = If(dr.Item("tb1_G0F087") <= dr.Item("tb1_G0F094"), "○", "×")
                    ' These two checks add a single extra column to the totals checked by EGFC027
                    ' (G0F074) and EGFC032 (G0F093).
                    GETUERRW(18, OUTCNT) = "EGFC042" : GETUERRW(102, OUTCNT) = Val(dr.Item("tb1_G0F076")).ToString("#,0") : GETUERRW(186, OUTCNT) = Val(dr.Item("tb1_G0F074") + dr.Item("tb1_G0F127")).ToString("#,0") : GETUERRW(270, OUTCNT) = If(dr.Item("tb1_G0F076") = dr.Item("tb1_G0F074") + dr.Item("tb1_G0F127"), "○", "×")
                    GETUERRW(19, OUTCNT) = "EGFC043" : GETUERRW(103, OUTCNT) = Val(dr.Item("tb1_G0F095")).ToString("#,0") : GETUERRW(187, OUTCNT) = Val(dr.Item("tb1_G0F093") + dr.Item("tb1_G0F130")).ToString("#,0") : GETUERRW(271, OUTCNT) = If(dr.Item("tb1_G0F095") = dr.Item("tb1_G0F093") + dr.Item("tb1_G0F130"), "○", "×")
                    ' EGFC050 and EGFC051 are upper-bound checks within tb1. Their left-hand
                    ' columns come back in EGFC260 and EGFC261.
                    GETUERRW(20, OUTCNT) = "EGFC050" : GETUERRW(104, OUTCNT) = Val(dr.Item("tb1_G0F120")).ToString("#,0") : GETUERRW(188, OUTCNT) = Val(dr.Item("tb1_G0F121")).ToString("#,0") : GETUERRW(272, OUTCNT) = If(dr.Item("tb1_G0F120") <= dr.Item("tb1_G0F121"), "○", "×")
                    GETUERRW(21, OUTCNT) = "EGFC051" : GETUERRW(105, OUTCNT) = Val(dr.Item("tb1_G0F123")).ToString("#,0") : GETUERRW(189, OUTCNT) = Val(dr.Item("tb1_G0F124")).ToString("#,0") : GETUERRW(273, OUTCNT) = If(dr.Item("tb1_G0F123") <= dr.Item("tb1_G0F124"), "○", "×")
                    ' The checks from here to EGFC176 read only tb4 columns and use the same slot
                    ' offsets.
                    GETUERRW(22, OUTCNT) = "EGFC167" : GETUERRW(106, OUTCNT) = Val(dr.Item("tb4_G0F519")).ToString("#,0") : GETUERRW(190, OUTCNT) = Val(dr.Item("tb4_G0F516") + dr.Item("tb4_G0F517") + dr.Item("tb4_G0F518")).ToString("#,0") : GETUERRW(274, OUTCNT) = If(dr.Item("tb4_G0F519") = dr.Item("tb4_G0F516") + dr.Item("tb4_G0F517") + dr.Item("tb4_G0F518"), "○", "×")
                    GETUERRW(23, OUTCNT) = "EGFC168" : GETUERRW(107, OUTCNT) = Val(dr.Item("tb4_G0F527")).ToString("#,0") : GETUERRW(191, OUTCNT) = Val(dr.Item("tb4_G0F524") + dr.Item("tb4_G0F525") + dr.Item("tb4_G0F526")).ToString("#,0") : GETUERRW(275, OUTCNT) = If(dr.Item("tb4_G0F527") = dr.Item("tb4_G0F524") + dr.Item("tb4_G0F525") + dr.Item("tb4_G0F526"), "○", "×")
                    GETUERRW(24, OUTCNT) = "EGFC169" : GETUERRW(108, OUTCNT) = Val(dr.Item("tb4_G0F535")).ToString("#,0") : GETUERRW(192, OUTCNT) = Val(dr.Item("tb4_G0F532") + dr.Item("tb4_G0F533") + dr.Item("tb4_G0F534")).ToString("#,0") : GETUERRW(276, OUTCNT) = If(dr.Item("tb4_G0F535") = dr.Item("tb4_G0F532") + dr.Item("tb4_G0F533") + dr.Item("tb4_G0F534"), "○", "×")
                    ' EGFC170 builds on G0F519, the total checked by EGFC167.
                    GETUERRW(25, OUTCNT) = "EGFC170" : GETUERRW(109, OUTCNT) = Val(dr.Item("tb4_G0F523")).ToString("#,0") : GETUERRW(193, OUTCNT) = Val(dr.Item("tb4_G0F519") + dr.Item("tb4_G0F520") + dr.Item("tb4_G0F522")).ToString("#,0") : GETUERRW(277, OUTCNT) = If(dr.Item("tb4_G0F523") = dr.Item("tb4_G0F519") + dr.Item("tb4_G0F520") + dr.Item("tb4_G0F522"), "○", "×")
                    GETUERRW(26, OUTCNT) = "EGFC171" : GETUERRW(110, OUTCNT) = Val(dr.Item("tb4_G0F531")).ToString("#,0") : GETUERRW(194, OUTCNT) = Val(dr.Item("tb4_G0F527") + dr.Item("tb4_G0F530")).ToString("#,0") : GETUERRW(278, OUTCNT) = If(dr.Item("tb4_G0F531") = dr.Item("tb4_G0F527") + dr.Item("tb4_G0F530"), "○", "×")
                    GETUERRW(27, OUTCNT) = "EGFC172" : GETUERRW(111, OUTCNT) = Val(dr.Item("tb4_G0F539")).ToString("#,0") : GETUERRW(195, OUTCNT) = Val(dr.Item("tb4_G0F535") + dr.Item("tb4_G0F536") + dr.Item("tb4_G0F537") + dr.Item("tb4_G0F538")).ToString("#,0") : GETUERRW(279, OUTCNT) = If(dr.Item("tb4_G0F539") = dr.Item("tb4_G0F535") + dr.Item("tb4_G0F536") + dr.Item("tb4_G0F537") + dr.Item("tb4_G0F538"), "○", "×")
                    ' The comparison is reversed here: G0F528 must be at least G0F520, and G0F529
                    ' at least G0F521 on the next line.
                    GETUERRW(28, OUTCNT) = "EGFC173" : GETUERRW(112, OUTCNT) = Val(dr.Item("tb4_G0F528")).ToString("#,0") : GETUERRW(196, OUTCNT) = Val(dr.Item("tb4_G0F520")).ToString("#,0") : GETUERRW(280, OUTCNT) = If(dr.Item("tb4_G0F528") >= dr.Item("tb4_G0F520"), "○", "×")
                    GETUERRW(29, OUTCNT) = "EGFC174" : GETUERRW(113, OUTCNT) = Val(dr.Item("tb4_G0F529")).ToString("#,0") : GETUERRW(197, OUTCNT) = Val(dr.Item("tb4_G0F521")).ToString("#,0") : GETUERRW(281, OUTCNT) = If(dr.Item("tb4_G0F529") >= dr.Item("tb4_G0F521"), "○", "×")
                    ' EGFC175 and EGFC176 compare tb4 columns with G0F523 and G0F539, the totals
                    ' checked by EGFC170 and EGFC172.
                    GETUERRW(30, OUTCNT) = "EGFC175" : GETUERRW(114, OUTCNT) = Val(dr.Item("tb4_G0F325")).ToString("#,0") : GETUERRW(198, OUTCNT) = Val(dr.Item("tb4_G0F523")).ToString("#,0") : GETUERRW(282, OUTCNT) = If(dr.Item("tb4_G0F325") = dr.Item("tb4_G0F523"), "○", "×")
                    GETUERRW(31, OUTCNT) = "EGFC176" : GETUERRW(115, OUTCNT) = Val(dr.Item("tb4_G0F326")).ToString("#,0") : GETUERRW(199, OUTCNT) = Val(dr.Item("tb4_G0F539")).ToString("#,0") : GETUERRW(283, OUTCNT) = If(dr.Item("tb4_G0F326") = dr.Item("tb4_G0F539"), "○", "×")
                    ' In EGFC260 and EGFC261 the sum sits on the reported side (slots 116 and 117)
                    ' and the single column on the expected side, the reverse of the earlier sum
                    ' checks.
                    GETUERRW(32, OUTCNT) = "EGFC260" : GETUERRW(116, OUTCNT) = Val(dr.Item("tb1_G0F120") + dr.Item("tb1_G0F123")).ToString("#,0") : GETUERRW(200, OUTCNT) = Val(dr.Item("tb1_G0F211")).ToString("#,0") : GETUERRW(284, OUTCNT) = If(dr.Item("tb1_G0F120") + dr.Item("tb1_G0F123") = dr.Item("tb1_G0F211"), "○", "×")
                    GETUERRW(33, OUTCNT) = "EGFC261" : GETUERRW(117, OUTCNT) = Val(dr.Item("tb1_G0F122") + dr.Item("tb1_G0F125")).ToString("#,0") : GETUERRW(201, OUTCNT) = Val(dr.Item("tb1_G0F212")).ToString("#,0") : GETUERRW(285, OUTCNT) = If(dr.Item("tb1_G0F122") + dr.Item("tb1_G0F125") = dr.Item("tb1_G0F212"), "○", "×")
                    ' EGFC266 and EGFC267 require exact equality between two stored tb4 columns.
                    ' They fill the last check slots: codes up to 35, values up to 119, expected
                    ' values up to 203 and marks up to 287.
                    GETUERRW(34, OUTCNT) = "EGFC266" : GETUERRW(118, OUTCNT) = Val(dr.Item("tb4_G0F521")).ToString("#,0") : GETUERRW(202, OUTCNT) = Val(dr.Item("tb4_G0F331")).ToString("#,0") : GETUERRW(286, OUTCNT) = If(dr.Item("tb4_G0F521") = dr.Item("tb4_G0F331"), "○", "×")
                    GETUERRW(35, OUTCNT) = "EGFC267" : GETUERRW(119, OUTCNT) = Val(dr.Item("tb4_G0F537")).ToString("#,0") : GETUERRW(203, OUTCNT) = Val(dr.Item("tb4_G0F332")).ToString("#,0") : GETUERRW(287, OUTCNT) = If(dr.Item("tb4_G0F537") = dr.Item("tb4_G0F332"), "○", "×")

                Loop
            End If

            ' Setting dr to Nothing after disposing lets the Finally block skip a second Dispose
            ' on the normal path.
            dr.Dispose() : dr = Nothing

        Catch oExcept As Exception
            '例外が発生した時の処理 

            Throw New Exception("GF0CHK521 " & oExcept.Message, oExcept)

        Finally
            ' The reader is still set here only when an exception occurred after ExecuteSql2
            ' returned, so this is the cleanup for the failure path.
            If Not dr Is Nothing Then
                dr.Dispose() : dr = Nothing
            End If
        End Try

        ' True means the pass finished, even with zero rows. Whether each check passed is recorded
        ' only in the ○ and × marks written to GETUERRW.
        GF0CHK521 = True

    End Function

End Class
