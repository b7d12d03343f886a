' Compares, for one year and one prefecture, figures held in JISY1011 with their matching figures
' in JISY07011, JISY07012 and JISY08K7, and records each result in the shared HJERRW grid. One SQL
' statement left-joins the detail tables onto every qualifying JISY1011 row. The reader loop turns
' each missing joined value into zero and fills one new HJERRW column per row with 40 check codes,
' both values as formatted text and a ○/× flag. The values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' dbj must be ready before the call, and OUTCNT must hold the last used HJERRW column, because the
' grid is extended from there.
Imports System.Web
Imports System.Web.HttpContext
Imports System.DateTime
Imports System.Data.Odbc
Imports System.Math
Imports System.IO   ''カレントディレクトリー取得用

Partial Public Class ClsCheck
    ''' <summary>
    ''' 概要表チェック
    ''' </summary>
    Public Function J090122CHK(ByVal g選択 As Integer) As Boolean

        ' g選択 picks which insurers are checked: 0 checks only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
        ' checks every insurer whose 保険者マスタ row has SEL=1. The reader is declared outside the Try
        ' so that the Finally block can still dispose it when the query or the loop throws.
        Dim dr As OdbcDataReader = Nothing

        Dim SQLst As String = ""

        ' The whole query is one string built by concatenation. Each SELECT item starts with its
        ' own comma, so an item can be added or removed without touching its neighbours.
        SQLst = ""
        SQLst += "SELECT "
        ' Every column gets an alias of the form tableAlias_column. Several joined tables share
        ' column names (tb4 to tb9, tb12 and tb13 all have J0193 and J0192; tb2/tb10 and tb3/tb11
        ' are the same tables). The reader looks columns up by these aliases, so a renamed alias
        ' must also be changed in the dr(...) lookups below.
        SQLst += " tb1.NENDO As tb1_NENDO"
        SQLst += ", tb1.TUKI As tb1_TUKI"
        SQLst += ", tb1.TCD As tb1_TCD"
        SQLst += ", tb1.HCD As tb1_HCD"
        ' The 40 tb1 columns J02x1 to J05x4 are the left-hand values of the 40 checks. Their order
        ' here does not matter, because the comparisons below fetch them by name.
        SQLst += ", tb1.J0211 As tb1_J0211"
        SQLst += ", tb1.J0221 As tb1_J0221"
        SQLst += ", tb1.J0241 As tb1_J0241"
        SQLst += ", tb1.J0251 As tb1_J0251"
        SQLst += ", tb1.J0311 As tb1_J0311"
        SQLst += ", tb1.J0321 As tb1_J0321"
        SQLst += ", tb1.J0341 As tb1_J0341"
        SQLst += ", tb1.J0351 As tb1_J0351"
        SQLst += ", tb1.J0511 As tb1_J0511"
        SQLst += ", tb1.J0521 As tb1_J0521"
        SQLst += ", tb1.J0212 As tb1_J0212"
        SQLst += ", tb1.J0222 As tb1_J0222"
        SQLst += ", tb1.J0242 As tb1_J0242"
        SQLst += ", tb1.J0252 As tb1_J0252"
        SQLst += ", tb1.J0312 As tb1_J0312"
        SQLst += ", tb1.J0322 As tb1_J0322"
        SQLst += ", tb1.J0342 As tb1_J0342"
        SQLst += ", tb1.J0352 As tb1_J0352"
        SQLst += ", tb1.J0512 As tb1_J0512"
        SQLst += ", tb1.J0522 As tb1_J0522"
        SQLst += ", tb1.J0213 As tb1_J0213"
        SQLst += ", tb1.J0223 As tb1_J0223"
        SQLst += ", tb1.J0243 As tb1_J0243"
        SQLst += ", tb1.J0253 As tb1_J0253"
        SQLst += ", tb1.J0313 As tb1_J0313"
        SQLst += ", tb1.J0323 As tb1_J0323"
        SQLst += ", tb1.J0343 As tb1_J0343"
        SQLst += ", tb1.J0353 As tb1_J0353"
        SQLst += ", tb1.J0513 As tb1_J0513"
        SQLst += ", tb1.J0523 As tb1_J0523"
        SQLst += ", tb1.J0214 As tb1_J0214"
        SQLst += ", tb1.J0224 As tb1_J0224"
        SQLst += ", tb1.J0244 As tb1_J0244"
        SQLst += ", tb1.J0254 As tb1_J0254"
        SQLst += ", tb1.J0314 As tb1_J0314"
        SQLst += ", tb1.J0324 As tb1_J0324"
        SQLst += ", tb1.J0344 As tb1_J0344"
        SQLst += ", tb1.J0354 As tb1_J0354"
        SQLst += ", tb1.J0514 As tb1_J0514"
        SQLst += ", tb1.J0524 As tb1_J0524"
        ' tb2 gives the right-hand values for checks 1, 11 and 21. tb3 gives most of the remaining
        ' integer checks of the DIV=11 block.
        SQLst += ", tb2.J2215 As tb2_J2215"
        SQLst += ", tb2.J2515 As tb2_J2515"
        SQLst += ", tb2.J2815 As tb2_J2815"
        SQLst += ", tb3.J2191 As tb3_J2191"
        SQLst += ", tb3.J3215 As tb3_J3215"
        SQLst += ", tb3.J3191 As tb3_J3191"
        SQLst += ", tb3.J5215 As tb3_J5215"
        SQLst += ", tb3.J5191 As tb3_J5191"
        SQLst += ", tb3.J2491 As tb3_J2491"
        SQLst += ", tb3.J3515 As tb3_J3515"
        SQLst += ", tb3.J3491 As tb3_J3491"
        SQLst += ", tb3.J5515 As tb3_J5515"
        SQLst += ", tb3.J5491 As tb3_J5491"
        SQLst += ", tb3.J2791 As tb3_J2791"
        SQLst += ", tb3.J3815 As tb3_J3815"
        SQLst += ", tb3.J3791 As tb3_J3791"
        SQLst += ", tb3.J5815 As tb3_J5815"
        SQLst += ", tb3.J5791 As tb3_J5791"
        ' Each JISY08K7 join gives a pair of columns. J0193 is compared against a tb1
        ' J02x-4/J03x-4 style column shown with eight decimals, and J0192 is compared against an
        ' integer column.
        SQLst += ", tb4.J0193 As tb4_J0193"
        SQLst += ", tb4.J0192 As tb4_J0192"
        SQLst += ", tb5.J0193 As tb5_J0193"
        SQLst += ", tb5.J0192 As tb5_J0192"
        SQLst += ", tb6.J0193 As tb6_J0193"
        SQLst += ", tb6.J0192 As tb6_J0192"
        SQLst += ", tb7.J0193 As tb7_J0193"
        SQLst += ", tb7.J0192 As tb7_J0192"
        SQLst += ", tb8.J0193 As tb8_J0193"
        SQLst += ", tb8.J0192 As tb8_J0192"
        SQLst += ", tb9.J0193 As tb9_J0193"
        SQLst += ", tb9.J0192 As tb9_J0192"
        ' tb10 and tb11 reuse the tables of tb2 and tb3 with DIV=14 in place of DIV=11. They
        ' supply the right-hand values for checks 31, 32, 35, 36, 39 and 40.
        SQLst += ", tb10.J2215 As tb10_J2215"
        SQLst += ", tb11.J2191 As tb11_J2191"
        SQLst += ", tb11.J3215 As tb11_J3215"
        SQLst += ", tb11.J3191 As tb11_J3191"
        SQLst += ", tb11.J5215 As tb11_J5215"
        SQLst += ", tb11.J5191 As tb11_J5191"
        SQLst += ", tb12.J0193 As tb12_J0193"
        SQLst += ", tb12.J0192 As tb12_J0192"
        SQLst += ", tb13.J0193 As tb13_J0193"
        SQLst += ", tb13.J0192 As tb13_J0192"
        ' JISY1011 is the driving table. Because every other table is LEFT JOINed, each tb1 row
        ' that passes the WHERE clause yields at least one result row, even when a detail table
        ' has no matching row.
        SQLst += " FROM JISY1011 As tb1 "

        ''tb1 内部以外、診療及び歯科１
        SQLst += " LEFT JOIN JISY07011 As tb2"
        ''tb1.NENDO = tb2.NENDO AND 都道府県番号 AND 保険者番号 AND DIV=11
        SQLst += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=11)"

        ''tb1 内部以外、診療及び歯科２
        SQLst += " LEFT JOIN JISY07012 As tb3"
        ''tb1.NENDO = tb3.NENDO AND 都道府県番号 AND 保険者番号 AND DIV=11
        SQLst += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=11)"

        ''tb1 内部以外、入院（一般）
        ''８－６ 7227食事療養費（標準負担額）
        SQLst += " LEFT JOIN JISY08K7 As tb4"
        ' JISY08K7 is joined eight times under different aliases. Only the KBN literal tells the
        ' copies apart, so each copy carries one KBN's J0193/J0192 pair into the same result row.
        SQLst += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.KBN='7227')"
        ''tb1 内部以外、入院（療養病床）
        ''８－６ 7327食事療養費（標準負担額）
        SQLst += " LEFT JOIN JISY08K7 As tb5"
        SQLst += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.KBN='7327')"

        ''tb1 内部以外、入院外（一般）
        ''８－９ 7228食事療養費（標準負担額）
        SQLst += " LEFT JOIN JISY08K7 As tb6"
        SQLst += " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.KBN='7228')"
        ''tb1 内部以外、入院外（療養病床）
        ''８－９ 7328食事療養費（標準負担額）
        SQLst += " LEFT JOIN JISY08K7 As tb7"
        SQLst += " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.KBN='7328')"

        ''tb1 内部以外、歯科（入院）
        ''８－１２ 7229食事療養費（標準負担額）
        SQLst += " LEFT JOIN JISY08K7 As tb8"
        SQLst += " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD AND tb8.KBN='7229')"
        ''tb1 内部以外、歯科（入院外）
        ''８－１２ 7329食事療養費（標準負担額）
        SQLst += " LEFT JOIN JISY08K7 As tb9"
        SQLst += " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD AND tb9.KBN='7329')"

        ''tb1 内部以外、訪問看護療養費１
        SQLst += " LEFT JOIN JISY07011 As tb10"
        ''tb1.NENDO = tb10.NENDO AND 都道府県番号 AND 保険者番号 AND DIV=14
        SQLst += " ON(tb10.NENDO=tb1.NENDO AND tb10.TCD=tb1.TCD AND tb10.HCD=tb1.HCD AND tb10.DIV=14)"

        ''tb1 内部以外、訪問看護療養費２
        SQLst += " LEFT JOIN JISY07012 As tb11"
        ''tb1.NENDO = tb11.NENDO AND 都道府県番号 AND 保険者番号 AND DIV=14
        SQLst += " ON(tb11.NENDO=tb1.NENDO AND tb11.TCD=tb1.TCD AND tb11.HCD=tb1.HCD AND tb11.DIV=14)"

        ''tb1 内部以外、時間外・休日加算（平日）
        ''８－２６－２ 722A入院時食事療養費（標準負担額）
        SQLst += " LEFT JOIN JISY08K7 As tb12"
        ' The KBN values '722A' and '732A' are quoted text like the others. A mismatch in case or
        ' spelling does not raise an error; it leaves the join empty, so the values read as zero.
        SQLst += " ON(tb12.NENDO=tb1.NENDO AND tb12.TCD=tb1.TCD AND tb12.HCD=tb1.HCD AND tb12.KBN='722A')"
        ''tb1 内部以外、時間外・休日加算（休日）
        ''８－２６－３ 732A入院時食事療養費（標準負担額）
        SQLst += " LEFT JOIN JISY08K7 As tb13"
        SQLst += " ON(tb13.NENDO=tb1.NENDO AND tb13.TCD=tb1.TCD AND tb13.HCD=tb1.HCD AND tb13.KBN='732A')"

        ' The year is embedded as a quoted string, while the prefecture and insurer numbers are
        ' embedded as bare numbers.
        SQLst += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'"
        SQLst += " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' SQL gives AND higher precedence than OR, so this reads as (HCD = the given insurer AND
        ' g選択=0) OR (SEL=1 AND g選択=1). For example, with g選択=1 the first branch becomes X AND 1=0
        ' and is always false, so the insurer number is ignored and SEL decides. Any g選択 other
        ' than 0 or 1 makes both branches false and returns no rows.
        SQLst += " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))"
        ' Together with the DIV condition below, this limits the check to tb1 rows whose insurer
        ' number lies in the inclusive range 300 to 887.
        SQLst += " AND tb1.HCD between 300 AND 887"
        SQLst += " AND tb1.DIV=03 "

        ' The function result starts as False. A failure inside the Try is rethrown rather than
        ' returned, so a caller that gets a normal return always receives True.
        J090122CHK = False

        Try

            ' The query runs through dbj and yields a forward-only reader. Every dr(...) lookup
            ' below must use an alias from the SELECT list, or it throws at run time.
            dr = dbj.ExecuteSql2(SQLst)

            If dr.HasRows Then
                ' Read moves to the next row and returns False after the last one, so each joined
                ' result row adds exactly one HJERRW column.
                Do Until dr.Read = False
                    Dim NENDO As Date = dr("tb1_NENDO")

                    ' HC gets indices 0 to 59, but only 0 to 39 are filled below. Each slot starts
                    ' as "0", so a NULL coming from an unmatched LEFT JOIN later becomes the
                    ' number 0 instead of raising an error.
                    Dim HC(59) As String
                    For I As Integer = 0 To 59
                        HC(I) = "0"
                    Next
                    If dr.HasRows Then
                        ' Each guard copies a joined value only when it is not DBNull. The value
                        ' is stored as its string form and parsed back further down.
                        If IsDBNull(dr("tb2_J2215")) = False Then
                            HC(0) = dr("tb2_J2215")
                        End If
                        If IsDBNull(dr("tb2_J2515")) = False Then
                            HC(1) = dr("tb2_J2515")
                        End If
                        If IsDBNull(dr("tb2_J2815")) = False Then
                            HC(2) = dr("tb2_J2815")
                        End If

                        If IsDBNull(dr("tb3_J2191")) = False Then
                            HC(3) = dr("tb3_J2191")
                        End If
                        If IsDBNull(dr("tb3_J3215")) = False Then
                            HC(4) = dr("tb3_J3215")
                        End If
                        If IsDBNull(dr("tb3_J3191")) = False Then
                            HC(5) = dr("tb3_J3191")
                        End If
                        If IsDBNull(dr("tb3_J5215")) = False Then
                            HC(6) = dr("tb3_J5215")
                        End If
                        If IsDBNull(dr("tb3_J5191")) = False Then
                            HC(7) = dr("tb3_J5191")
                        End If

                        If IsDBNull(dr("tb3_J2491")) = False Then
                            HC(8) = dr("tb3_J2491")
                        End If
                        If IsDBNull(dr("tb3_J3515")) = False Then
                            HC(9) = dr("tb3_J3515")
                        End If
                        If IsDBNull(dr("tb3_J3491")) = False Then
                            HC(10) = dr("tb3_J3491")
                        End If
                        If IsDBNull(dr("tb3_J5515")) = False Then
                            HC(11) = dr("tb3_J5515")
                        End If
                        If IsDBNull(dr("tb3_J5491")) = False Then
                            HC(12) = dr("tb3_J5491")
                        End If

                        If IsDBNull(dr("tb3_J2791")) = False Then
                            HC(13) = dr("tb3_J2791")
                        End If
                        If IsDBNull(dr("tb3_J3815")) = False Then
                            HC(14) = dr("tb3_J3815")
                        End If
                        If IsDBNull(dr("tb3_J3791")) = False Then
                            HC(15) = dr("tb3_J3791")
                        End If
                        If IsDBNull(dr("tb3_J5815")) = False Then
                            HC(16) = dr("tb3_J5815")
                        End If
                        If IsDBNull(dr("tb3_J5791")) = False Then
                            HC(17) = dr("tb3_J5791")
                        End If

                        ' HC(18) to HC(29) hold the J0193/J0192 pairs of tb4 to tb9 in join order:
                        ' even index for J0193, odd index for J0192.
                        If IsDBNull(dr("tb4_J0193")) = False Then
                            HC(18) = dr("tb4_J0193")
                        End If
                        If IsDBNull(dr("tb4_J0192")) = False Then
                            HC(19) = dr("tb4_J0192")
                        End If

                        If IsDBNull(dr("tb5_J0193")) = False Then
                            HC(20) = dr("tb5_J0193")
                        End If
                        If IsDBNull(dr("tb5_J0192")) = False Then
                            HC(21) = dr("tb5_J0192")
                        End If

                        If IsDBNull(dr("tb6_J0193")) = False Then
                            HC(22) = dr("tb6_J0193")
                        End If
                        If IsDBNull(dr("tb6_J0192")) = False Then
                            HC(23) = dr("tb6_J0192")
                        End If

                        If IsDBNull(dr("tb7_J0193")) = False Then
                            HC(24) = dr("tb7_J0193")
                        End If
                        If IsDBNull(dr("tb7_J0192")) = False Then
                            HC(25) = dr("tb7_J0192")
                        End If

                        If IsDBNull(dr("tb8_J0193")) = False Then
                            HC(26) = dr("tb8_J0193")
                        End If
                        If IsDBNull(dr("tb8_J0192")) = False Then
                            HC(27) = dr("tb8_J0192")
                        End If

                        If IsDBNull(dr("tb9_J0193")) = False Then
                            HC(28) = dr("tb9_J0193")
                        End If
                        If IsDBNull(dr("tb9_J0192")) = False Then
                            HC(29) = dr("tb9_J0192")
                        End If

                        ' HC(30) to HC(35) hold the DIV=14 values from tb10 and tb11, and HC(36)
                        ' to HC(39) hold the tb12 and tb13 pairs.
                        If IsDBNull(dr("tb10_J2215")) = False Then
                            HC(30) = dr("tb10_J2215")
                        End If

                        If IsDBNull(dr("tb11_J2191")) = False Then
                            HC(31) = dr("tb11_J2191")
                        End If
                        If IsDBNull(dr("tb11_J3215")) = False Then
                            HC(32) = dr("tb11_J3215")
                        End If
                        If IsDBNull(dr("tb11_J3191")) = False Then
                            HC(33) = dr("tb11_J3191")
                        End If
                        If IsDBNull(dr("tb11_J5215")) = False Then
                            HC(34) = dr("tb11_J5215")
                        End If
                        If IsDBNull(dr("tb11_J5191")) = False Then
                            HC(35) = dr("tb11_J5191")
                        End If

                        If IsDBNull(dr("tb12_J0193")) = False Then
                            HC(36) = dr("tb12_J0193")
                        End If
                        If IsDBNull(dr("tb12_J0192")) = False Then
                            HC(37) = dr("tb12_J0192")
                        End If

                        If IsDBNull(dr("tb13_J0193")) = False Then
                            HC(38) = dr("tb13_J0193")
                        End If
                        If IsDBNull(dr("tb13_J0192")) = False Then
                            HC(39) = dr("tb13_J0192")
                        End If

                    End If
                    ' Val parses each stored string as a number, and the result is held as
                    ' Decimal. A slot left at "0" gives 0, so a missing detail row is compared as
                    ' zero.
                    Dim tb2_J2215 As Decimal = Val(HC(0))
                    Dim tb3_J2191 As Decimal = Val(HC(3))
                    Dim tb4_J0193 As Decimal = Val(HC(18))
                    Dim tb4_J0192 As Decimal = Val(HC(19))
                    Dim tb3_J3215 As Decimal = Val(HC(4))
                    Dim tb3_J3191 As Decimal = Val(HC(5))

                    Dim tb5_J0193 As Decimal = Val(HC(20))
                    Dim tb5_J0192 As Decimal = Val(HC(21))

                    Dim tb3_J5215 As Decimal = Val(HC(6))
                    Dim tb3_J5191 As Decimal = Val(HC(7))
                    Dim tb2_J2515 As Decimal = Val(HC(1))
                    Dim tb3_J2491 As Decimal = Val(HC(8))
                    Dim tb6_J0193 As Decimal = Val(HC(22))
                    Dim tb6_J0192 As Decimal = Val(HC(23))

                    Dim tb3_J3515 As Decimal = Val(HC(9))
                    Dim tb3_J3491 As Decimal = Val(HC(10))

                    Dim tb7_J0193 As Decimal = Val(HC(24))
                    Dim tb7_J0192 As Decimal = Val(HC(25))

                    Dim tb3_J5515 As Decimal = Val(HC(11))
                    Dim tb3_J5491 As Decimal = Val(HC(12))
                    Dim tb2_J2815 As Decimal = Val(HC(2))
                    Dim tb3_J2791 As Decimal = Val(HC(13))
                    Dim tb8_J0193 As Decimal = Val(HC(26))
                    Dim tb8_J0192 As Decimal = Val(HC(27))

                    Dim tb3_J3815 As Decimal = Val(HC(14))
                    Dim tb3_J3791 As Decimal = Val(HC(15))

                    Dim tb9_J0193 As Decimal = Val(HC(28))
                    Dim tb9_J0192 As Decimal = Val(HC(29))


                    Dim tb3_J5815 As Decimal = Val(HC(16))
                    Dim tb3_J5791 As Decimal = Val(HC(17))

                    Dim tb10_J2215 As Decimal = Val(HC(30))

                    Dim tb11_J2191 As Decimal = Val(HC(31))
                    Dim tb11_J3215 As Decimal = Val(HC(32))
                    Dim tb11_J3191 As Decimal = Val(HC(33))

                    Dim tb12_J0193 As Decimal = Val(HC(36))
                    Dim tb12_J0192 As Decimal = Val(HC(37))


                    Dim tb13_J0193 As Decimal = Val(HC(38))
                    Dim tb13_J0192 As Decimal = Val(HC(39))

                    Dim tb11_J5215 As Decimal = Val(HC(34))
                    Dim tb11_J5191 As Decimal = Val(HC(35))
                    ' OUTCNT is shared class state. It is raised before use, so each row writes
                    ' into the column after the last one any earlier check filled.
                    OUTCNT += 1

                    ' ReDim Preserve may only grow the last dimension, so the 401 row slots stay
                    ' fixed and only the column count grows with OUTCNT. Earlier columns,
                    ' including those written by other checks, are kept.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Rows 0 to 5 of the column hold the identifying fields: year, month,
                    ' prefecture number, insurer number, a fixed numeric value and a form label.
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")  '年度

                    If IsDBNull(dr("tb1_TUKI")) = False Then
                        ' Month is the only identifying field that is checked for NULL. A NULL
                        ' month is stored as an empty string.
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")   '月

                    Else
                        HJERRW(1, OUTCNT) = ""

                    End If

                    HJERRW(2, OUTCNT) = dr("tb1_TCD")  '都道府県番号
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")  '保険者番号
                    HJERRW(4, OUTCNT) = 764
                    HJERRW(5, OUTCNT) = "様式第９－１（その２－２）"
                    ' For check k (0 to 39), row 6+k holds the code EJ91D(k+1), row 86+k the tb1
                    ' value, row 166+k the comparison value and row 246+k the flag. Each block
                    ' sits 80 rows after the previous one. For example, EJ91D03 is stored at row 8
                    ' with its values at rows 88 and 168 and its flag at row 248.
                    HJERRW(6, OUTCNT) = "EJ91D01"
                    '①②
                    HJERRW(0 + 86, OUTCNT) = (Val(dr("tb1_J0211") + 0).ToString("#,0"))
                    HJERRW(0 + 166, OUTCNT) = (Val(tb2_J2215 + 0).ToString("#,0"))
                    ' The flag compares the numbers, not the formatted text. For example,
                    ' tb1_J0211 = 1500 with tb2_J2215 = 1500 gives "○". If tb2 had no DIV=11 row,
                    ' tb2_J2215 is 0 and the flag is "×" unless the tb1 value is also 0.
                    HJERRW(0 + 246, OUTCNT) = If(dr("tb1_J0211") + 0 = tb2_J2215 + 0, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ91D02"
                    HJERRW(0 + 87, OUTCNT) = (Val(dr("tb1_J0221") + 0).ToString("#,0"))
                    HJERRW(0 + 167, OUTCNT) = (Val(tb3_J2191 + 0).ToString("#,0"))
                    HJERRW(0 + 247, OUTCNT) = If(dr("tb1_J0221") + 0 = tb3_J2191 + 0, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ91D03"
                    ' The J0241-style values are shown with eight decimals; for example, 0.5
                    ' becomes "0.50000000". The flag still compares the unrounded values, so two
                    ' values that look equal at eight decimals can still be flagged "×".
                    HJERRW(0 + 88, OUTCNT) = (Val(dr("tb1_J0241") + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 168, OUTCNT) = (Val(tb4_J0193 + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 248, OUTCNT) = If(dr("tb1_J0241") + 0 = tb4_J0193 + 0, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ91D04"
                    HJERRW(0 + 89, OUTCNT) = (Val(dr("tb1_J0251") + 0).ToString("#,0"))
                    HJERRW(0 + 169, OUTCNT) = (Val(tb4_J0192 + 0).ToString("#,0"))
                    HJERRW(0 + 249, OUTCNT) = If(dr("tb1_J0251") + 0 = tb4_J0192 + 0, "○", "×")
                    HJERRW(10, OUTCNT) = "EJ91D05"
                    HJERRW(0 + 90, OUTCNT) = (Val(dr("tb1_J0311") + 0).ToString("#,0"))
                    HJERRW(0 + 170, OUTCNT) = (Val(tb3_J3215 + 0).ToString("#,0"))
                    HJERRW(0 + 250, OUTCNT) = If(dr("tb1_J0311") + 0 = tb3_J3215 + 0, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ91D06"
                    HJERRW(0 + 91, OUTCNT) = (Val(dr("tb1_J0321") + 0).ToString("#,0"))
                    HJERRW(0 + 171, OUTCNT) = (Val(tb3_J3191 + 0).ToString("#,0"))
                    HJERRW(0 + 251, OUTCNT) = If(dr("tb1_J0321") + 0 = tb3_J3191 + 0, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ91D07"
                    HJERRW(0 + 92, OUTCNT) = (Val(dr("tb1_J0341") + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 172, OUTCNT) = (Val(tb5_J0193 + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 252, OUTCNT) = If(dr("tb1_J0341") + 0 = tb5_J0193 + 0, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ91D08"
                    HJERRW(0 + 93, OUTCNT) = (Val(dr("tb1_J0351") + 0).ToString("#,0"))
                    HJERRW(0 + 173, OUTCNT) = (Val(tb5_J0192 + 0).ToString("#,0"))
                    HJERRW(0 + 253, OUTCNT) = If(dr("tb1_J0351") + 0 = tb5_J0192 + 0, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ91D09"
                    HJERRW(0 + 94, OUTCNT) = (Val(dr("tb1_J0511") + 0).ToString("#,0"))
                    HJERRW(0 + 174, OUTCNT) = (Val(tb3_J5215 + 0).ToString("#,0"))
                    HJERRW(0 + 254, OUTCNT) = If(dr("tb1_J0511") + 0 = tb3_J5215 + 0, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ91D10"
                    HJERRW(0 + 95, OUTCNT) = (Val(dr("tb1_J0521") + 0).ToString("#,0"))
                    HJERRW(0 + 175, OUTCNT) = (Val(tb3_J5191 + 0).ToString("#,0"))
                    HJERRW(0 + 255, OUTCNT) = If(dr("tb1_J0521") + 0 = tb3_J5191 + 0, "○", "×")
                    ' Checks 11 to 20 repeat the pattern of checks 1 to 10, using the tb1
                    ' J02x2/J03x2/J05x2 columns against tb2_J2515, tb3's J2491 group, tb6 and tb7.
                    HJERRW(16, OUTCNT) = "EJ91D11"
                    HJERRW(0 + 96, OUTCNT) = (Val(dr("tb1_J0212") + 0).ToString("#,0"))
                    HJERRW(0 + 176, OUTCNT) = (Val(tb2_J2515 + 0).ToString("#,0"))
                    HJERRW(0 + 256, OUTCNT) = If(dr("tb1_J0212") + 0 = tb2_J2515 + 0, "○", "×")
                    HJERRW(17, OUTCNT) = "EJ91D12"
                    HJERRW(0 + 97, OUTCNT) = (Val(dr("tb1_J0222") + 0).ToString("#,0"))
                    HJERRW(0 + 177, OUTCNT) = (Val(tb3_J2491 + 0).ToString("#,0"))
                    HJERRW(0 + 257, OUTCNT) = If(dr("tb1_J0222") + 0 = tb3_J2491 + 0, "○", "×")
                    HJERRW(18, OUTCNT) = "EJ91D13"
                    HJERRW(0 + 98, OUTCNT) = (Val(dr("tb1_J0242") + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 178, OUTCNT) = (Val(tb6_J0193 + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 258, OUTCNT) = If(dr("tb1_J0242") + 0 = tb6_J0193 + 0, "○", "×")
                    HJERRW(19, OUTCNT) = "EJ91D14"
                    HJERRW(0 + 99, OUTCNT) = (Val(dr("tb1_J0252") + 0).ToString("#,0"))
                    HJERRW(0 + 179, OUTCNT) = (Val(tb6_J0192 + 0).ToString("#,0"))
                    HJERRW(0 + 259, OUTCNT) = If(dr("tb1_J0252") + 0 = tb6_J0192 + 0, "○", "×")
                    HJERRW(20, OUTCNT) = "EJ91D15"
                    HJERRW(0 + 100, OUTCNT) = (Val(dr("tb1_J0312") + 0).ToString("#,0"))
                    HJERRW(0 + 180, OUTCNT) = (Val(tb3_J3515 + 0).ToString("#,0"))
                    HJERRW(0 + 260, OUTCNT) = If(dr("tb1_J0312") + 0 = tb3_J3515 + 0, "○", "×")
                    HJERRW(21, OUTCNT) = "EJ91D16"
                    HJERRW(0 + 101, OUTCNT) = (Val(dr("tb1_J0322") + 0).ToString("#,0"))
                    HJERRW(0 + 181, OUTCNT) = (Val(tb3_J3491 + 0).ToString("#,0"))
                    HJERRW(0 + 261, OUTCNT) = If(dr("tb1_J0322") + 0 = tb3_J3491 + 0, "○", "×")
                    HJERRW(22, OUTCNT) = "EJ91D17"
                    HJERRW(0 + 102, OUTCNT) = (Val(dr("tb1_J0342") + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 182, OUTCNT) = (Val(tb7_J0193 + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 262, OUTCNT) = If(dr("tb1_J0342") + 0 = tb7_J0193 + 0, "○", "×")
                    HJERRW(23, OUTCNT) = "EJ91D18"
                    HJERRW(0 + 103, OUTCNT) = (Val(dr("tb1_J0352") + 0).ToString("#,0"))
                    HJERRW(0 + 183, OUTCNT) = (Val(tb7_J0192 + 0).ToString("#,0"))
                    HJERRW(0 + 263, OUTCNT) = If(dr("tb1_J0352") + 0 = tb7_J0192 + 0, "○", "×")
                    HJERRW(24, OUTCNT) = "EJ91D19"
                    HJERRW(0 + 104, OUTCNT) = (Val(dr("tb1_J0512") + 0).ToString("#,0"))
                    HJERRW(0 + 184, OUTCNT) = (Val(tb3_J5515 + 0).ToString("#,0"))
                    HJERRW(0 + 264, OUTCNT) = If(dr("tb1_J0512") + 0 = tb3_J5515 + 0, "○", "×")
                    HJERRW(25, OUTCNT) = "EJ91D20"
                    HJERRW(0 + 105, OUTCNT) = (Val(dr("tb1_J0522") + 0).ToString("#,0"))
                    HJERRW(0 + 185, OUTCNT) = (Val(tb3_J5491 + 0).ToString("#,0"))
                    HJERRW(0 + 265, OUTCNT) = If(dr("tb1_J0522") + 0 = tb3_J5491 + 0, "○", "×")
                    ' Checks 21 to 30 repeat the pattern again, using the J02x3/J03x3/J05x3
                    ' columns against tb2_J2815, tb3's J2791 group, tb8 and tb9.
                    HJERRW(26, OUTCNT) = "EJ91D21"
                    HJERRW(0 + 106, OUTCNT) = (Val(dr("tb1_J0213") + 0).ToString("#,0"))
                    HJERRW(0 + 186, OUTCNT) = (Val(tb2_J2815 + 0).ToString("#,0"))
                    HJERRW(0 + 266, OUTCNT) = If(dr("tb1_J0213") + 0 = tb2_J2815 + 0, "○", "×")
                    HJERRW(27, OUTCNT) = "EJ91D22"
                    HJERRW(0 + 107, OUTCNT) = (Val(dr("tb1_J0223") + 0).ToString("#,0"))
                    HJERRW(0 + 187, OUTCNT) = (Val(tb3_J2791 + 0).ToString("#,0"))
                    HJERRW(0 + 267, OUTCNT) = If(dr("tb1_J0223") + 0 = tb3_J2791 + 0, "○", "×")
                    HJERRW(28, OUTCNT) = "EJ91D23"
                    HJERRW(0 + 108, OUTCNT) = (Val(dr("tb1_J0243") + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 188, OUTCNT) = (Val(tb8_J0193 + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 268, OUTCNT) = If(dr("tb1_J0243") + 0 = tb8_J0193 + 0, "○", "×")
                    HJERRW(29, OUTCNT) = "EJ91D24"
                    HJERRW(0 + 109, OUTCNT) = (Val(dr("tb1_J0253") + 0).ToString("#,0"))
                    HJERRW(0 + 189, OUTCNT) = (Val(tb8_J0192 + 0).ToString("#,0"))
                    HJERRW(0 + 269, OUTCNT) = If(dr("tb1_J0253") + 0 = tb8_J0192 + 0, "○", "×")
                    HJERRW(30, OUTCNT) = "EJ91D25"
                    HJERRW(0 + 110, OUTCNT) = (Val(dr("tb1_J0313") + 0).ToString("#,0"))
                    HJERRW(0 + 190, OUTCNT) = (Val(tb3_J3815 + 0).ToString("#,0"))
                    HJERRW(0 + 270, OUTCNT) = If(dr("tb1_J0313") + 0 = tb3_J3815 + 0, "○", "×")
                    HJERRW(31, OUTCNT) = "EJ91D26"
                    HJERRW(0 + 111, OUTCNT) = (Val(dr("tb1_J0323") + 0).ToString("#,0"))
                    HJERRW(0 + 191, OUTCNT) = (Val(tb3_J3791 + 0).ToString("#,0"))
                    HJERRW(0 + 271, OUTCNT) = If(dr("tb1_J0323") + 0 = tb3_J3791 + 0, "○", "×")
                    HJERRW(32, OUTCNT) = "EJ91D27"
                    HJERRW(0 + 112, OUTCNT) = (Val(dr("tb1_J0343") + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 192, OUTCNT) = (Val(tb9_J0193 + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 272, OUTCNT) = If(dr("tb1_J0343") + 0 = tb9_J0193 + 0, "○", "×")
                    HJERRW(33, OUTCNT) = "EJ91D28"
                    HJERRW(0 + 113, OUTCNT) = (Val(dr("tb1_J0353") + 0).ToString("#,0"))
                    HJERRW(0 + 193, OUTCNT) = (Val(tb9_J0192 + 0).ToString("#,0"))
                    HJERRW(0 + 273, OUTCNT) = If(dr("tb1_J0353") + 0 = tb9_J0192 + 0, "○", "×")
                    HJERRW(34, OUTCNT) = "EJ91D29"
                    HJERRW(0 + 114, OUTCNT) = (Val(dr("tb1_J0513") + 0).ToString("#,0"))
                    HJERRW(0 + 194, OUTCNT) = (Val(tb3_J5815 + 0).ToString("#,0"))
                    HJERRW(0 + 274, OUTCNT) = If(dr("tb1_J0513") + 0 = tb3_J5815 + 0, "○", "×")
                    HJERRW(35, OUTCNT) = "EJ91D30"
                    HJERRW(0 + 115, OUTCNT) = (Val(dr("tb1_J0523") + 0).ToString("#,0"))
                    HJERRW(0 + 195, OUTCNT) = (Val(tb3_J5791 + 0).ToString("#,0"))
                    HJERRW(0 + 275, OUTCNT) = If(dr("tb1_J0523") + 0 = tb3_J5791 + 0, "○", "×")
                    ' Checks 31 to 40 use the J02x4/J03x4/J05x4 columns against the DIV=14 copies
                    ' tb10 and tb11 and the KBN '722A'/'732A' copies tb12 and tb13.
                    HJERRW(36, OUTCNT) = "EJ91D31"
                    HJERRW(0 + 116, OUTCNT) = (Val(dr("tb1_J0214") + 0).ToString("#,0"))
                    HJERRW(0 + 196, OUTCNT) = (Val(tb10_J2215 + 0).ToString("#,0"))
                    HJERRW(0 + 276, OUTCNT) = If(dr("tb1_J0214") + 0 = tb10_J2215 + 0, "○", "×")
                    HJERRW(37, OUTCNT) = "EJ91D32"
                    HJERRW(0 + 117, OUTCNT) = (Val(dr("tb1_J0224") + 0).ToString("#,0"))
                    HJERRW(0 + 197, OUTCNT) = (Val(tb11_J2191 + 0).ToString("#,0"))
                    HJERRW(0 + 277, OUTCNT) = If(dr("tb1_J0224") + 0 = tb11_J2191 + 0, "○", "×")
                    HJERRW(38, OUTCNT) = "EJ91D33"
                    HJERRW(0 + 118, OUTCNT) = (Val(dr("tb1_J0244") + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 198, OUTCNT) = (Val(tb12_J0193 + 0).ToString("#,0.00000000"))
                    ' tb12 gives the eight-decimal pair of checks 33 and 34, in the same layout as
                    ' tb4 gives for checks 3 and 4.
                    HJERRW(0 + 278, OUTCNT) = If(dr("tb1_J0244") + 0 = tb12_J0193 + 0, "○", "×")
                    HJERRW(39, OUTCNT) = "EJ91D34"
                    HJERRW(0 + 119, OUTCNT) = (Val(dr("tb1_J0254") + 0).ToString("#,0"))
                    HJERRW(0 + 199, OUTCNT) = (Val(tb12_J0192 + 0).ToString("#,0"))
                    HJERRW(0 + 279, OUTCNT) = If(dr("tb1_J0254") + 0 = tb12_J0192 + 0, "○", "×")
                    HJERRW(40, OUTCNT) = "EJ91D35"
                    HJERRW(0 + 120, OUTCNT) = (Val(dr("tb1_J0314") + 0).ToString("#,0"))
                    HJERRW(0 + 200, OUTCNT) = (Val(tb11_J3215 + 0).ToString("#,0"))
                    HJERRW(0 + 280, OUTCNT) = If(dr("tb1_J0314") + 0 = tb11_J3215 + 0, "○", "×")
                    HJERRW(41, OUTCNT) = "EJ91D36"
                    HJERRW(0 + 121, OUTCNT) = (Val(dr("tb1_J0324") + 0).ToString("#,0"))
                    HJERRW(0 + 201, OUTCNT) = (Val(tb11_J3191 + 0).ToString("#,0"))
                    HJERRW(0 + 281, OUTCNT) = If(dr("tb1_J0324") + 0 = tb11_J3191 + 0, "○", "×")
                    HJERRW(42, OUTCNT) = "EJ91D37"
                    HJERRW(0 + 122, OUTCNT) = (Val(dr("tb1_J0344") + 0).ToString("#,0.00000000"))
                    HJERRW(0 + 202, OUTCNT) = (Val(tb13_J0193 + 0).ToString("#,0.00000000"))
                    ' tb13 is the last JISY08K7 copy. Its pair fills rows 122/202/282 and
                    ' 123/203/283.
                    HJERRW(0 + 282, OUTCNT) = If(dr("tb1_J0344") + 0 = tb13_J0193 + 0, "○", "×")
                    HJERRW(43, OUTCNT) = "EJ91D38"
                    HJERRW(0 + 123, OUTCNT) = (Val(dr("tb1_J0354") + 0).ToString("#,0"))
                    HJERRW(0 + 203, OUTCNT) = (Val(tb13_J0192 + 0).ToString("#,0"))
                    HJERRW(0 + 283, OUTCNT) = If(dr("tb1_J0354") + 0 = tb13_J0192 + 0, "○", "×")
                    HJERRW(44, OUTCNT) = "EJ91D39"
                    HJERRW(0 + 124, OUTCNT) = (Val(dr("tb1_J0514") + 0).ToString("#,0"))
                    HJERRW(0 + 204, OUTCNT) = (Val(tb11_J5215 + 0).ToString("#,0"))
                    HJERRW(0 + 284, OUTCNT) = If(dr("tb1_J0514") + 0 = tb11_J5215 + 0, "○", "×")
                    ' EJ91D40 is the last check and fills row 45, 125, 205 and 285 in turn. Rows
                    ' 46 to 85 and the higher rows of the column are not written by this method.
                    HJERRW(45, OUTCNT) = "EJ91D40"
                    HJERRW(0 + 125, OUTCNT) = (Val(dr("tb1_J0524") + 0).ToString("#,0"))
                    HJERRW(0 + 205, OUTCNT) = (Val(tb11_J5191 + 0).ToString("#,0"))
                    HJERRW(0 + 285, OUTCNT) = If(dr("tb1_J0524") + 0 = tb11_J5191 + 0, "○", "×")
                Loop
            End If

            ' Setting dr to Nothing after disposing it stops the Finally block from disposing it a
            ' second time on the normal path.
            dr.Dispose()
            dr = Nothing

            ' Exit Try leaves the Try block through the Finally block and then continues with the
            ' line after End Try.
            Exit Try

        Catch ex As Exception
            ' Any failure, whether in the query, a name lookup or a conversion, is rethrown with
            ' "J090122CHK " in front of the original message. The original exception is kept as
            ' the inner exception, so the stack trace survives.
            Throw New Exception("J090122CHK " & ex.Message, ex)

        Finally
            ' On the error path dr may still hold an open reader; disposing it here releases that
            ' reader before the exception reaches the caller.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' This line is reached only after every row has been written into HJERRW without an
        ' exception.
        J090122CHK = True

    End Function

End Class
