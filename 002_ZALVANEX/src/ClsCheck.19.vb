' Cross-checks one month's figures from a set of joined monthly-report tables and appends one
' result row per matching record to the instance's shared GETUERRW grid, counted by OUTCNT. The
' single function builds an SQL query from class-level selection values, reads each row through
' dbj, and for each of thirty checks writes a check code, a reported value, a value computed from
' other columns, and a mark. Because OUTCNT and GETUERRW are not reset here, rows pile up after
' whatever earlier calls already wrote. The caller reads those rows from the grid.
Imports System
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.Mail

Partial Public Class ClsCheck

    ''' <summary>
    ''' Runs the thirty consistency checks for the month and region held in the class fields. g選択 =
    ''' 0 limits them to the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every insurer whose 保険者マスタ
    ''' row has SEL = 1. Any other value matches neither branch of the filter, so no rows are added.
    ''' Returns True whenever it finishes without throwing, including when nothing matched.
    ''' </summary>
    Public Function GF0CHK621(ByVal g選択 As Integer) As Boolean

        ' Held outside the Try so the Finally block can still dispose it if a read fails partway.
        Dim dbReader As OdbcDataReader = Nothing
        Dim WW_SqlTxt As String = ""
        Dim WW_DATE As Date

        '○SQL文の設定
        WW_SqlTxt = "SELECT "
        ' Every column is aliased with its table prefix, and the loop below looks columns up by
        ' these aliases. A column added to a check must also be added here, or the read by name
        ' fails.
        WW_SqlTxt += " tb1.NENDO As tb1_NENDO"
        WW_SqlTxt += ", tb1.TUKI As tb1_TUKI"
        WW_SqlTxt += ", tb1.TCD As tb1_TCD"
        WW_SqlTxt += ", tb1.HCD As tb1_HCD"
        WW_SqlTxt += ", tb1.G0F068 As tb1_G0F068"
        WW_SqlTxt += ", tb1.G0F065 As tb1_G0F065"
        WW_SqlTxt += ", tb1.G0F066 As tb1_G0F066"
        WW_SqlTxt += ", tb1.G0F067 As tb1_G0F067"
        WW_SqlTxt += ", tb1.G0F074 As tb1_G0F074"
        WW_SqlTxt += ", tb1.G0F071 As tb1_G0F071"
        WW_SqlTxt += ", tb1.G0F072 As tb1_G0F072"
        WW_SqlTxt += ", tb1.G0F073 As tb1_G0F073"
        WW_SqlTxt += ", tb1.G0F080 As tb1_G0F080"
        WW_SqlTxt += ", tb1.G0F077 As tb1_G0F077"
        WW_SqlTxt += ", tb1.G0F078 As tb1_G0F078"
        WW_SqlTxt += ", tb1.G0F079 As tb1_G0F079"
        WW_SqlTxt += ", tb1.G0F070 As tb1_G0F070"
        WW_SqlTxt += ", tb1.G0F069 As tb1_G0F069"
        WW_SqlTxt += ", tb1.G0F126 As tb1_G0F126"
        WW_SqlTxt += ", tb1.G0F082 As tb1_G0F082"
        WW_SqlTxt += ", tb1.G0F081 As tb1_G0F081"
        WW_SqlTxt += ", tb1.G0F122 As tb1_G0F122"
        WW_SqlTxt += ", tb1.G0F128 As tb1_G0F128"
        WW_SqlTxt += ", tb1.G0F086 As tb1_G0F086"
        WW_SqlTxt += ", tb1.G0F083 As tb1_G0F083"
        WW_SqlTxt += ", tb1.G0F084 As tb1_G0F084"
        WW_SqlTxt += ", tb1.G0F085 As tb1_G0F085"
        WW_SqlTxt += ", tb1.G0F093 As tb1_G0F093"
        WW_SqlTxt += ", tb1.G0F090 As tb1_G0F090"
        WW_SqlTxt += ", tb1.G0F091 As tb1_G0F091"
        WW_SqlTxt += ", tb1.G0F092 As tb1_G0F092"
        WW_SqlTxt += ", tb1.G0F100 As tb1_G0F100"
        WW_SqlTxt += ", tb1.G0F097 As tb1_G0F097"
        WW_SqlTxt += ", tb1.G0F098 As tb1_G0F098"
        WW_SqlTxt += ", tb1.G0F099 As tb1_G0F099"
        WW_SqlTxt += ", tb1.G0F088 As tb1_G0F088"
        WW_SqlTxt += ", tb1.G0F087 As tb1_G0F087"
        WW_SqlTxt += ", tb1.G0F129 As tb1_G0F129"
        WW_SqlTxt += ", tb1.G0F102 As tb1_G0F102"
        WW_SqlTxt += ", tb1.G0F101 As tb1_G0F101"
        WW_SqlTxt += ", tb1.G0F125 As tb1_G0F125"
        WW_SqlTxt += ", tb1.G0F131 As tb1_G0F131"
        WW_SqlTxt += ", tb1.G0F075 As tb1_G0F075"
        WW_SqlTxt += ", tb1.G0F094 As tb1_G0F094"
        WW_SqlTxt += ", tb1.G0F076 As tb1_G0F076"
        WW_SqlTxt += ", tb1.G0F127 As tb1_G0F127"
        WW_SqlTxt += ", tb1.G0F095 As tb1_G0F095"
        WW_SqlTxt += ", tb1.G0F130 As tb1_G0F130"
        WW_SqlTxt += ", tb1.G0F121 As tb1_G0F121"
        WW_SqlTxt += ", tb1.G0F120 As tb1_G0F120"
        WW_SqlTxt += ", tb1.G0F124 As tb1_G0F124"
        WW_SqlTxt += ", tb1.G0F123 As tb1_G0F123"
        WW_SqlTxt += ", tb1.G0F211 As tb1_G0F211"
        WW_SqlTxt += ", tb1.G0F212 As tb1_G0F212"
        WW_SqlTxt += ", tb4.G0F519 As tb4_G0F519"
        WW_SqlTxt += ", tb4.G0F516 As tb4_G0F516"
        WW_SqlTxt += ", tb4.G0F517 As tb4_G0F517"
        WW_SqlTxt += ", tb4.G0F518 As tb4_G0F518"
        WW_SqlTxt += ", tb4.G0F527 As tb4_G0F527"
        WW_SqlTxt += ", tb4.G0F524 As tb4_G0F524"
        WW_SqlTxt += ", tb4.G0F525 As tb4_G0F525"
        WW_SqlTxt += ", tb4.G0F526 As tb4_G0F526"
        WW_SqlTxt += ", tb4.G0F535 As tb4_G0F535"
        WW_SqlTxt += ", tb4.G0F532 As tb4_G0F532"
        WW_SqlTxt += ", tb4.G0F533 As tb4_G0F533"
        WW_SqlTxt += ", tb4.G0F534 As tb4_G0F534"
        WW_SqlTxt += ", tb4.G0F523 As tb4_G0F523"
        WW_SqlTxt += ", tb4.G0F520 As tb4_G0F520"
        WW_SqlTxt += ", tb4.G0F522 As tb4_G0F522"
        WW_SqlTxt += ", tb4.G0F531 As tb4_G0F531"
        WW_SqlTxt += ", tb4.G0F530 As tb4_G0F530"
        WW_SqlTxt += ", tb4.G0F539 As tb4_G0F539"
        WW_SqlTxt += ", tb4.G0F536 As tb4_G0F536"
        WW_SqlTxt += ", tb4.G0F537 As tb4_G0F537"
        WW_SqlTxt += ", tb4.G0F538 As tb4_G0F538"
        WW_SqlTxt += ", tb4.G0F528 As tb4_G0F528"
        WW_SqlTxt += ", tb4.G0F529 As tb4_G0F529"
        WW_SqlTxt += ", tb4.G0F521 As tb4_G0F521"
        WW_SqlTxt += ", tb4.G0F325 As tb4_G0F325"
        WW_SqlTxt += ", tb4.G0F326 As tb4_G0F326"
        WW_SqlTxt += ", tb4.G0F331 As tb4_G0F331"
        WW_SqlTxt += ", tb4.G0F332 As tb4_G0F332"
        ' Only tb1 (GETUF0) and tb4 (GETUF04) supply columns.
        WW_SqlTxt += " FROM GETUF0 As tb1 "
        ' tb2 and tb3 supply no columns, but the inner joins keep only records present with the
        ' same TCD, HCD and TUKI in all four tables. A record missing from any one table is
        ' silently skipped rather than reported.
        WW_SqlTxt += " INNER JOIN GETUF02 As tb2 On tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.TUKI =  tb2.TUKI"
        WW_SqlTxt += " INNER JOIN GETUF03 As tb3 On tb1.TCD =  tb3.TCD AND tb1.HCD =  tb3.HCD AND tb1.TUKI =  tb3.TUKI"
        WW_SqlTxt += " INNER JOIN GETUF04 As tb4 On tb1.TCD =  tb4.TCD AND tb1.HCD =  tb4.HCD AND tb1.TUKI =  tb4.TUKI"
        ' The month, region number, insurer number and g選択 are written straight into the SQL text,
        ' not passed as parameters. g選択 becomes a literal comparison such as "0=0", which picks
        ' the active branch of the OR. The final clause limits HCD to below 300 or above 888.
        WW_SqlTxt += " where tb1.TUKI >= '2008/07/01' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                        " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" & _
                        " OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1))" & _
                        " AND (tb1.HCD<300 OR tb1.HCD>888) "
        ' Because any failure below rethrows, a caller can only ever see True from this function.
        GF0CHK621 = False

        Try
            ' dbj is used here only as the source of an OdbcDataReader.
            dbReader = Me.dbj.ExecuteSql2(WW_SqlTxt)
            If dbReader.HasRows Then
                ' Read advances one row per pass, and the loop ends when it returns False.
                Do Until Not dbReader.Read
                    WW_DATE = dbReader("tb1_NENDO")

                    ' OUTCNT is raised before the resize, so each record lands in the next free
                    ' column. Starting from OUTCNT = 0, the first record goes to column 1 and
                    ' column 0 stays unused.
                    OUTCNT += 1
                    ' Preserve can only grow the last dimension, which is why records run along
                    ' the second index and fields along the fixed first index (0–400). Resizing on
                    ' every row copies the whole array each time.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Slots 0–5 hold the record key and the form identity. The year and the month
                    ' are re-parsed and written in yyyy/MM/dd form.
                    GETUERRW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy/MM/dd")
                    ' TUKI may be null, and then an empty string is stored instead of a date.
                    If Not IsDBNull(dbReader("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(dbReader("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = dbReader("tb1_TCD")
                    GETUERRW(3, OUTCNT) = dbReader("tb1_HCD")
                    ' Slot 4 gets the constant 62 and slot 5 the form name, on every row written
                    ' by this function.
                    GETUERRW(4, OUTCNT) = 62
                    GETUERRW(5, OUTCNT) = "事業月報Ｆ表（２）"
                    ' Each check uses four slots set 84 apart. The check code goes in slot k
                    ' (6–35), the reported value in k+84 (90–119), the computed value in k+168
                    ' (174–203), and the mark in k+252 (258–287). For example, EGFC026 uses slots
                    ' 6, 90, 174 and 258.
                    GETUERRW(6, OUTCNT) = "EGFC026"
                    ' Values are shown with thousands separators, so 1234567 is stored as
                    ' "1,234,567" and 0 as "0".
                    GETUERRW(90, OUTCNT) = (Val(dbReader("tb1_G0F068"))).ToString("#,0")
                    ' The three columns are added as late-bound Objects first, and Val is applied
                    ' only to the sum.
                    GETUERRW(174, OUTCNT) = (Val(dbReader("tb1_G0F065") + dbReader("tb1_G0F066") + dbReader("tb1_G0F067"))).ToString("#,0")
                    ' ○ means the reported total equals the sum of its parts, and × means it does
                    ' not. Example: G0F065 = 10, G0F066 = 20 and G0F067 = 5 give 35, so a G0F068
                    ' of 35 gives ○ and a G0F068 of 36 gives ×.
                    GETUERRW(258, OUTCNT) = If(dbReader("tb1_G0F068") = dbReader("tb1_G0F065") + dbReader("tb1_G0F066") + dbReader("tb1_G0F067"), "○", "×")
                    GETUERRW(7, OUTCNT) = "EGFC027"
                    GETUERRW(91, OUTCNT) = (Val(dbReader("tb1_G0F074"))).ToString("#,0")
                    GETUERRW(175, OUTCNT) = (Val(dbReader("tb1_G0F071") + dbReader("tb1_G0F072") + dbReader("tb1_G0F073"))).ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(dbReader("tb1_G0F074") = dbReader("tb1_G0F071") + dbReader("tb1_G0F072") + dbReader("tb1_G0F073"), "○", "×")
                    GETUERRW(8, OUTCNT) = "EGFC028"
                    GETUERRW(92, OUTCNT) = (Val(dbReader("tb1_G0F080"))).ToString("#,0")
                    GETUERRW(176, OUTCNT) = (Val(dbReader("tb1_G0F077") + dbReader("tb1_G0F078") + dbReader("tb1_G0F079"))).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(dbReader("tb1_G0F080") = dbReader("tb1_G0F077") + dbReader("tb1_G0F078") + dbReader("tb1_G0F079"), "○", "×")
                    GETUERRW(9, OUTCNT) = "EGFC029"
                    GETUERRW(93, OUTCNT) = (Val(dbReader("tb1_G0F070"))).ToString("#,0")
                    ' G0F068 appears both as the reported total in EGFC026 and as a part of this
                    ' sum. An error in G0F068 can therefore mark both checks ×. EGFC030, 034, 035,
                    ' 042 and 043 build on the totals of earlier checks in the same way.
                    GETUERRW(177, OUTCNT) = (Val(dbReader("tb1_G0F068") + dbReader("tb1_G0F069") + dbReader("tb1_G0F126"))).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(dbReader("tb1_G0F070") = dbReader("tb1_G0F068") + dbReader("tb1_G0F069") + dbReader("tb1_G0F126"), "○", "×")
                    GETUERRW(10, OUTCNT) = "EGFC030"
                    GETUERRW(94, OUTCNT) = (Val(dbReader("tb1_G0F082"))).ToString("#,0")
                    ' This check and EGFC035 add four parts instead of three. Both the displayed
                    ' sum and the comparison must list the same columns.
                    GETUERRW(178, OUTCNT) = (Val(dbReader("tb1_G0F080") + dbReader("tb1_G0F081") + dbReader("tb1_G0F122") + dbReader("tb1_G0F128"))).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(dbReader("tb1_G0F082") = dbReader("tb1_G0F080") + dbReader("tb1_G0F081") + dbReader("tb1_G0F122") + dbReader("tb1_G0F128"), "○", "×")
                    GETUERRW(11, OUTCNT) = "EGFC031"
                    GETUERRW(95, OUTCNT) = (Val(dbReader("tb1_G0F086"))).ToString("#,0")
                    GETUERRW(179, OUTCNT) = (Val(dbReader("tb1_G0F083") + dbReader("tb1_G0F084") + dbReader("tb1_G0F085"))).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(dbReader("tb1_G0F086") = dbReader("tb1_G0F083") + dbReader("tb1_G0F084") + dbReader("tb1_G0F085"), "○", "×")
                    GETUERRW(12, OUTCNT) = "EGFC032"
                    GETUERRW(96, OUTCNT) = (Val(dbReader("tb1_G0F093"))).ToString("#,0")
                    GETUERRW(180, OUTCNT) = (Val(dbReader("tb1_G0F090") + dbReader("tb1_G0F091") + dbReader("tb1_G0F092"))).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(dbReader("tb1_G0F093") = dbReader("tb1_G0F090") + dbReader("tb1_G0F091") + dbReader("tb1_G0F092"), "○", "×")
                    GETUERRW(13, OUTCNT) = "EGFC033"
                    GETUERRW(97, OUTCNT) = (Val(dbReader("tb1_G0F100"))).ToString("#,0")
                    GETUERRW(181, OUTCNT) = (Val(dbReader("tb1_G0F097") + dbReader("tb1_G0F098") + dbReader("tb1_G0F099"))).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(dbReader("tb1_G0F100") = dbReader("tb1_G0F097") + dbReader("tb1_G0F098") + dbReader("tb1_G0F099"), "○", "×")
                    GETUERRW(14, OUTCNT) = "EGFC034"
                    GETUERRW(98, OUTCNT) = (Val(dbReader("tb1_G0F088"))).ToString("#,0")
                    GETUERRW(182, OUTCNT) = (Val(dbReader("tb1_G0F086") + dbReader("tb1_G0F087") + dbReader("tb1_G0F129"))).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(dbReader("tb1_G0F088") = dbReader("tb1_G0F086") + dbReader("tb1_G0F087") + dbReader("tb1_G0F129"), "○", "×")
                    GETUERRW(15, OUTCNT) = "EGFC035"
                    GETUERRW(99, OUTCNT) = (Val(dbReader("tb1_G0F102"))).ToString("#,0")
                    GETUERRW(183, OUTCNT) = (Val(dbReader("tb1_G0F100") + dbReader("tb1_G0F101") + dbReader("tb1_G0F125") + dbReader("tb1_G0F131"))).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(dbReader("tb1_G0F102") = dbReader("tb1_G0F100") + dbReader("tb1_G0F101") + dbReader("tb1_G0F125") + dbReader("tb1_G0F131"), "○", "×")
                    ' EGFC297, 298, 299, 300, 301 and 302 are inequality checks rather than sums.
                    ' Slot k+84 holds the value that must be at least as large as the one in slot
                    ' k+168.
                    GETUERRW(16, OUTCNT) = "EGFC297"
                    GETUERRW(100, OUTCNT) = (Val(dbReader("tb1_G0F075"))).ToString("#,0")
                    GETUERRW(184, OUTCNT) = (Val(dbReader("tb1_G0F069"))).ToString("#,0")
                    ' △ is written when either value is negative, and the comparison is skipped.
                    ' Otherwise ○ means G0F075 >= G0F069. Examples: 5 and 3 give ○, 3 and 5 give
                    ' ×, and −1 with any value gives △.
                    GETUERRW(268, OUTCNT) = If(dbReader("tb1_G0F069") >= 0 And dbReader("tb1_G0F075") >= 0, If(dbReader("tb1_G0F075") >= dbReader("tb1_G0F069"), "○", "×"), "△")
                    GETUERRW(17, OUTCNT) = "EGFC298"
                    GETUERRW(101, OUTCNT) = (Val(dbReader("tb1_G0F094"))).ToString("#,0")
                    GETUERRW(185, OUTCNT) = (Val(dbReader("tb1_G0F087"))).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(dbReader("tb1_G0F087") >= 0 And dbReader("tb1_G0F094") >= 0, If(dbReader("tb1_G0F094") >= dbReader("tb1_G0F087"), "○", "×"), "△")
                    ' EGFC042 and EGFC043 add two columns, one of them the total already checked
                    ' in EGFC027 or EGFC032.
                    GETUERRW(18, OUTCNT) = "EGFC042"
                    GETUERRW(102, OUTCNT) = (Val(dbReader("tb1_G0F076"))).ToString("#,0")
                    GETUERRW(186, OUTCNT) = (Val(dbReader("tb1_G0F074") + dbReader("tb1_G0F127"))).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(dbReader("tb1_G0F076") = dbReader("tb1_G0F074") + dbReader("tb1_G0F127"), "○", "×")
                    GETUERRW(19, OUTCNT) = "EGFC043"
                    GETUERRW(103, OUTCNT) = (Val(dbReader("tb1_G0F095"))).ToString("#,0")
                    GETUERRW(187, OUTCNT) = (Val(dbReader("tb1_G0F093") + dbReader("tb1_G0F130"))).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(dbReader("tb1_G0F095") = dbReader("tb1_G0F093") + dbReader("tb1_G0F130"), "○", "×")
                    GETUERRW(20, OUTCNT) = "EGFC299"
                    GETUERRW(104, OUTCNT) = (Val(dbReader("tb1_G0F121"))).ToString("#,0")
                    GETUERRW(188, OUTCNT) = (Val(dbReader("tb1_G0F120"))).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(dbReader("tb1_G0F120") >= 0 And dbReader("tb1_G0F121") >= 0, If(dbReader("tb1_G0F121") >= dbReader("tb1_G0F120"), "○", "×"), "△")
                    GETUERRW(21, OUTCNT) = "EGFC300"
                    GETUERRW(105, OUTCNT) = (Val(dbReader("tb1_G0F124"))).ToString("#,0")
                    GETUERRW(189, OUTCNT) = (Val(dbReader("tb1_G0F123"))).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(dbReader("tb1_G0F123") >= 0 And dbReader("tb1_G0F124") >= 0, If(dbReader("tb1_G0F124") >= dbReader("tb1_G0F123"), "○", "×"), "△")
                    ' From here on, most checks read the tb4 columns, using the same
                    ' sum-and-compare pattern as the tb1 checks above.
                    GETUERRW(22, OUTCNT) = "EGFC167"
                    GETUERRW(106, OUTCNT) = (Val(dbReader("tb4_G0F519"))).ToString("#,0")
                    GETUERRW(190, OUTCNT) = (Val(dbReader("tb4_G0F516") + dbReader("tb4_G0F517") + dbReader("tb4_G0F518"))).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(dbReader("tb4_G0F519") = dbReader("tb4_G0F516") + dbReader("tb4_G0F517") + dbReader("tb4_G0F518"), "○", "×")
                    GETUERRW(23, OUTCNT) = "EGFC168"
                    GETUERRW(107, OUTCNT) = (Val(dbReader("tb4_G0F527"))).ToString("#,0")
                    GETUERRW(191, OUTCNT) = (Val(dbReader("tb4_G0F524") + dbReader("tb4_G0F525") + dbReader("tb4_G0F526"))).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(dbReader("tb4_G0F527") = dbReader("tb4_G0F524") + dbReader("tb4_G0F525") + dbReader("tb4_G0F526"), "○", "×")
                    GETUERRW(24, OUTCNT) = "EGFC169"
                    GETUERRW(108, OUTCNT) = (Val(dbReader("tb4_G0F535"))).ToString("#,0")
                    GETUERRW(192, OUTCNT) = (Val(dbReader("tb4_G0F532") + dbReader("tb4_G0F533") + dbReader("tb4_G0F534"))).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(dbReader("tb4_G0F535") = dbReader("tb4_G0F532") + dbReader("tb4_G0F533") + dbReader("tb4_G0F534"), "○", "×")
                    GETUERRW(25, OUTCNT) = "EGFC170"
                    GETUERRW(109, OUTCNT) = (Val(dbReader("tb4_G0F523"))).ToString("#,0")
                    ' This sum starts from G0F519, the total checked by EGFC167, so a wrong G0F519
                    ' can fail both checks. EGFC171 and EGFC172 chain onto EGFC168 and EGFC169 in
                    ' the same way.
                    GETUERRW(193, OUTCNT) = (Val(dbReader("tb4_G0F519") + dbReader("tb4_G0F520") + dbReader("tb4_G0F522"))).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(dbReader("tb4_G0F523") = dbReader("tb4_G0F519") + dbReader("tb4_G0F520") + dbReader("tb4_G0F522"), "○", "×")
                    GETUERRW(26, OUTCNT) = "EGFC171"
                    GETUERRW(110, OUTCNT) = (Val(dbReader("tb4_G0F531"))).ToString("#,0")
                    GETUERRW(194, OUTCNT) = (Val(dbReader("tb4_G0F527") + dbReader("tb4_G0F530"))).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(dbReader("tb4_G0F531") = dbReader("tb4_G0F527") + dbReader("tb4_G0F530"), "○", "×")
                    GETUERRW(27, OUTCNT) = "EGFC172"
                    GETUERRW(111, OUTCNT) = (Val(dbReader("tb4_G0F539"))).ToString("#,0")
                    GETUERRW(195, OUTCNT) = (Val(dbReader("tb4_G0F535") + dbReader("tb4_G0F536") + dbReader("tb4_G0F537") + dbReader("tb4_G0F538"))).ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(dbReader("tb4_G0F539") = dbReader("tb4_G0F535") + dbReader("tb4_G0F536") + dbReader("tb4_G0F537") + dbReader("tb4_G0F538"), "○", "×")
                    GETUERRW(28, OUTCNT) = "EGFC301"
                    GETUERRW(112, OUTCNT) = (Val(dbReader("tb4_G0F528"))).ToString("#,0")
                    GETUERRW(196, OUTCNT) = (Val(dbReader("tb4_G0F520"))).ToString("#,0")
                    ' Unlike the tb1 inequality checks, the operands here are written in
                    ' left-then-right slot order. The rule is still slot k+84 >= slot k+168.
                    GETUERRW(280, OUTCNT) = If(dbReader("tb4_G0F528") >= 0 And dbReader("tb4_G0F520") >= 0, If(dbReader("tb4_G0F528") >= dbReader("tb4_G0F520"), "○", "×"), "△")
                    GETUERRW(29, OUTCNT) = "EGFC302"
                    GETUERRW(113, OUTCNT) = (Val(dbReader("tb4_G0F529"))).ToString("#,0")
                    GETUERRW(197, OUTCNT) = (Val(dbReader("tb4_G0F521"))).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(dbReader("tb4_G0F529") >= 0 And dbReader("tb4_G0F521") >= 0, If(dbReader("tb4_G0F529") >= dbReader("tb4_G0F521"), "○", "×"), "△")
                    ' EGFC175 and EGFC176 compare a single column with a total computed in an
                    ' earlier check (G0F523 from EGFC170, G0F539 from EGFC172). The sum is not
                    ' recomputed here.
                    GETUERRW(30, OUTCNT) = "EGFC175"
                    GETUERRW(114, OUTCNT) = (Val(dbReader("tb4_G0F325"))).ToString("#,0")
                    GETUERRW(198, OUTCNT) = (Val(dbReader("tb4_G0F523"))).ToString("#,0")
                    ' This is plain equality with no sign guard, so a negative value in either
                    ' column still yields ○ or × and never △.
                    GETUERRW(282, OUTCNT) = If(dbReader("tb4_G0F325") = dbReader("tb4_G0F523"), "○", "×")
                    GETUERRW(31, OUTCNT) = "EGFC176"
                    GETUERRW(115, OUTCNT) = (Val(dbReader("tb4_G0F326"))).ToString("#,0")
                    GETUERRW(199, OUTCNT) = (Val(dbReader("tb4_G0F539"))).ToString("#,0")
                    GETUERRW(283, OUTCNT) = If(dbReader("tb4_G0F326") = dbReader("tb4_G0F539"), "○", "×")
                    ' Here the reported side is itself a sum: G0F120 + G0F123 must equal G0F211.
                    ' Both operands of the inequality checks EGFC299 and EGFC300 feed into it.
                    GETUERRW(32, OUTCNT) = "EGFC260"
                    GETUERRW(116, OUTCNT) = (Val(dbReader("tb1_G0F120") + dbReader("tb1_G0F123"))).ToString("#,0")
                    GETUERRW(200, OUTCNT) = (Val(dbReader("tb1_G0F211"))).ToString("#,0")
                    GETUERRW(284, OUTCNT) = If(dbReader("tb1_G0F120") + dbReader("tb1_G0F123") = dbReader("tb1_G0F211"), "○", "×")
                    GETUERRW(33, OUTCNT) = "EGFC261"
                    GETUERRW(117, OUTCNT) = (Val(dbReader("tb1_G0F122") + dbReader("tb1_G0F125"))).ToString("#,0")
                    GETUERRW(201, OUTCNT) = (Val(dbReader("tb1_G0F212"))).ToString("#,0")
                    GETUERRW(285, OUTCNT) = If(dbReader("tb1_G0F122") + dbReader("tb1_G0F125") = dbReader("tb1_G0F212"), "○", "×")
                    ' EGFC266 and EGFC267 check that a tb4 column equals another tb4 column, with
                    ' no arithmetic involved.
                    GETUERRW(34, OUTCNT) = "EGFC266"
                    GETUERRW(118, OUTCNT) = (Val(dbReader("tb4_G0F521"))).ToString("#,0")
                    GETUERRW(202, OUTCNT) = (Val(dbReader("tb4_G0F331"))).ToString("#,0")
                    GETUERRW(286, OUTCNT) = If(dbReader("tb4_G0F521") = dbReader("tb4_G0F331"), "○", "×")
                    GETUERRW(35, OUTCNT) = "EGFC267"
                    GETUERRW(119, OUTCNT) = (Val(dbReader("tb4_G0F537"))).ToString("#,0")
                    GETUERRW(203, OUTCNT) = (Val(dbReader("tb4_G0F332"))).ToString("#,0")
                    GETUERRW(287, OUTCNT) = If(dbReader("tb4_G0F537") = dbReader("tb4_G0F332"), "○", "×")
                Loop
            End If

            ' Setting the reader to Nothing after disposing it means the Finally block disposes
            ' only when an exception skipped these lines.
            dbReader.Dispose()
            dbReader = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Rows appended before the failure stay in GETUERRW, and OUTCNT still
            ' counts them.
            Throw New Exception("GF0CHK621 " & ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try

        ' Reached only when the query and every row were processed without an exception, whether
        ' or not any row was found.
        GF0CHK621 = True
    End Function

End Class
