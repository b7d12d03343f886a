' Reads one row per year, prefecture and insurer from JISY07011 within a year range, and appends
' one fixed-layout record per row to the JISYFDW array, advancing the OUTCNT counter. For each
' row, a second query fetches a single J1791 value from JISY07012 that matches the same year,
' prefecture, insurer and DIV. JISYFDW and OUTCNT are not declared here, so records from earlier
' calls stay in place and each call adds after them. Header slots 0–6 hold year, codes, form type,
' today's date and division, and slots 77–101 hold signed 13-character amounts. Any failure is
' rethrown with the method name prefixed.
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports TALBETRA.Utility
Imports TALBETRA.Utility.ConvJBD
Imports System.Data.Odbc
Imports TALBETRA.大阪用関数

Partial Public Class FPDCLASSjH30

   ''' <summary>
   ''' The year bounds are compared as quoted strings with single quotes doubled, while the
   ''' prefecture and insurer codes pass through Val, so non-numeric text becomes 0. An empty
   ''' insurer number selects every qualifying insurer in the prefecture, and gDIV filters both
   ''' queries.
   ''' </summary>
   Public Function DJOY06011109(ByVal g開始年度 As String _
                              , ByVal g終了年度 As String _
                              , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                              , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                              , ByVal gDIV As Integer) As Boolean

        ' The secondary reader is declared outside the loop so that the Finally block can dispose
        ' whichever one is still open.
        Dim dbReader As OdbcDataReader = Nothing
        Dim dbReader2 As OdbcDataReader = Nothing
        Dim Sql As String = ""
        Dim Sql2 As String = ""

        '被保険者データマスター検索

        Sql = "Select "
        ' NENDO is read back later both as a Date and through Date.Parse, so the column must hold
        ' a value convertible to a date.
        Sql = Sql & " tb1.NENDO As tb1_NENDO"
        Sql = Sql & ", tb1.TCD As tb1_TCD"
        Sql = Sql & ", tb1.HCD As tb1_HCD"

        Sql = Sql & ", tb1.J1621 As tb1_J1621"
        Sql = Sql & ", tb1.J1631 As tb1_J1631"
        Sql = Sql & ", tb1.J164101 As tb1_J164101"
        Sql = Sql & ", tb1.J164501 As tb1_J164501"
        Sql = Sql & ", tb1.J164102 As tb1_J164102"
        Sql = Sql & ", tb1.J164502 As tb1_J164502"
        Sql = Sql & ", tb1.J164103 As tb1_J164103"
        Sql = Sql & ", tb1.J164503 As tb1_J164503"
        Sql = Sql & ", tb1.J164104 As tb1_J164104"
        Sql = Sql & ", tb1.J164504 As tb1_J164504"
        Sql = Sql & ", tb1.J164105 As tb1_J164105"
        Sql = Sql & ", tb1.J164505 As tb1_J164505"
        Sql = Sql & ", tb1.J164106 As tb1_J164106"
        Sql = Sql & ", tb1.J164506 As tb1_J164506"
        Sql = Sql & ", tb1.J164107 As tb1_J164107"
        Sql = Sql & ", tb1.J164507 As tb1_J164507"
        Sql = Sql & ", tb1.J164108 As tb1_J164108"
        Sql = Sql & ", tb1.J164508 As tb1_J164508"
        Sql = Sql & ", tb1.J164109 As tb1_J164109"
        Sql = Sql & ", tb1.J164509 As tb1_J164509"

        ' These columns and aliases repeat the three selected above; both copies carry the same
        ' values, so the lookups by alias below get the same result whichever copy is used.
        Sql = Sql & ", tb1.NENDO  As tb1_NENDO "
        Sql = Sql & ", tb1.TCD  As tb1_TCD "
        Sql = Sql & ", tb1.HCD  As tb1_HCD "

        Sql = Sql & ", tb1.J1801 As tb1_J1801"
        Sql = Sql & ", tb1.J1805 As tb1_J1805"
        Sql = Sql & ", tb1.J1811 As tb1_J1811"
        Sql = Sql & ", tb1.J1815 As tb1_J1815"


        Sql = Sql & " from JISY07011 As tb1 "

        ' Both branches keep rows only where the insurer exists in 保険者マスタ, its 報告マスタ J_FPD equals
        ' 1, and HCD is not one of the quoted codes 901 through 914. A scalar subquery on 報告マスタ
        ' that returns more than one row makes the statement fail.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            Sql = Sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                  "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                  "  and   tb1.DIV=" & gDIV

        Else
            ' Unlike the prefecture-wide branch, this one adds an unquoted numeric HCD filter,
            ' e.g. "012" becomes 12 through Val.
            Sql = Sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                 "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                  "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                  "  and   tb1.DIV=" & gDIV
        End If

        ' Exceptions inside the Try are rethrown, so any normal return ends with the True set at
        ' the bottom.
        DJOY06011109 = False

        Try
            'データリーダー作成
            dbReader = dbj.ExecuteSql2(Sql)

            ' With no matching rows nothing is appended and OUTCNT is unchanged.
            If dbReader.HasRows Then

                Dim J1791 As String

                While dbReader.Read = True
                    ' The year column is converted to a Date here only to build the date literal
                    ' for the secondary query.
                    Dim 開始日 As Date
                    開始日 = dbReader("tb1_NENDO")

                    ' The text is rebuilt from empty on every row so that no condition from the
                    ' previous insurer carries over.
                    Sql2 = ""
                    Sql2 = Sql2 & "SELECT t1.J1791 As t1_J1791"
                    Sql2 = Sql2 & " FROM JISY07012 As t1"


                    ' The literal uses the yyyy/MM/dd pattern, e.g. 2023-04-01 becomes
                    ' '2023/04/01', where "/" is the current culture's date separator. TCD and HCD
                    ' are inserted unquoted straight from the main reader.
                    Sql2 = Sql2 & " WHERE  t1.NENDO='" & 開始日.ToString("yyyy/MM/dd") & "'" & _
                                  " AND t1.TCD=" & dbReader("tb1_TCD") & " AND t1.HCD=" & dbReader("tb1_HCD")

                    ' Matching on DIV as well keeps the J1791 value from the same division as the
                    ' main query.
                    Sql2 = Sql2 & " AND t1.DIV=" & gDIV

                    'データリーダー作成
                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    ' The previous insurer's reader is disposed first, so at most one secondary
                    ' reader is open at a time.
                    dbReader2 = dbj.ExecuteSql2(Sql2)

                    ' Allocated anew for each row, so a missing or NULL J1791 leaves "0"
                    ' rather than the previous insurer's value.
                    Dim DBDATA2(1) As String
                    DBDATA2(0) = "0"

                    ' Only the first matching row is used, and any further rows are ignored.
                    If dbReader2.HasRows AndAlso dbReader2.Read() Then
                        If Not IsDBNull(dbReader2("t1_J1791")) Then
                            DBDATA2(0) = dbReader2("t1_J1791")
                        End If
                    End If

                    ' J1791 stays a string here and is converted by CDbl and Decimal.Parse when
                    ' slot 97 is written.
                    J1791 = DBDATA2(0)

                    '$本票
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT is raised before use, so each record lands at the new count. ReDim
                    ' Preserve may only grow the last dimension, which keeps 201 field slots per
                    ' record. Slot 0 is the two-digit year, and TCD and HCD are zero-padded to 2
                    ' and 3 digits, e.g. HCD 27 becomes "027". Form type "09" and today's date as
                    ' yyMMdd follow.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '1.年度
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")
                    '2.都道府県番号
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")
                    '3.保険者番号
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")
                    '4.帳票種類
                    JISYFDW(3, OUTCNT) = "09"
                    '5.作成年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    'データ区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")
                    ' Slot 6 is filled with 84 spaces, and slots 7 to 76 are not assigned by this
                    ' method.
                    JISYFDW(6, OUTCNT) = Space(84)

                    '98サ　特例保険者納付金等　収入額　＠１－７
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J1621") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J1621"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J1621"))).ToString("000000000000"))
                    '98サ　関係納付書発行数＠１－８
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J1631") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J1631"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J1631"))).ToString("000000000000"))

                    '98サ　納付金　介護給付費納付金等　医療分　Ｂ240＠10-1
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J164101") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164101"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　支援分　Ｂ240＠10-2
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J164501") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164501"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　医療分　Ｂ240＠10-3
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J164102") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164102"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　支援分　Ｂ240＠10-4
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J164502") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164502"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　医療分　Ｂ240＠10-5,'98サ　納付金　介護給付費納付金等　Ｂ240＠10-5
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J164103") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164103"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　支援分　Ｂ240＠10-6
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J164503") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164503"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　医療分　Ｂ240＠10-7,'98サ　納付金　介護給付費納付金等　Ｂ240＠10-7
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J164104") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164104"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　支援分　Ｂ240＠10-8
                    JISYFDW(86, OUTCNT) = If(dbReader("tb1_J164504") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164504"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　医療分　Ｂ240＠10-9
                    JISYFDW(87, OUTCNT) = If(dbReader("tb1_J164105") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164105"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　支援分　Ｂ240＠10-10
                    JISYFDW(88, OUTCNT) = If(dbReader("tb1_J164505") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164505"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　医療分　Ｂ240＠10-11,'98サ　納付金　介護給付費納付金等　Ｂ240＠10-11
                    JISYFDW(89, OUTCNT) = If(dbReader("tb1_J164106") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164106"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　支援分　Ｂ240＠10-12
                    JISYFDW(90, OUTCNT) = If(dbReader("tb1_J164506") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164506"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　医療分　Ｂ240＠10-13,'98サ　納付金　介護給付費納付金等　Ｂ240＠10-13
                    JISYFDW(91, OUTCNT) = If(dbReader("tb1_J164107") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164107"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　支援分　Ｂ240＠10-14
                    JISYFDW(92, OUTCNT) = If(dbReader("tb1_J164507") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164507"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　医療分　Ｂ240＠10-15,'98サ　納付金　介護給付費納付金等　Ｂ240＠10-15
                    JISYFDW(93, OUTCNT) = If(dbReader("tb1_J164108") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164108"))).ToString("000000000000"))
                    '98サ　納付金　介護給付費納付金等　支援分　Ｂ240＠10-16
                    JISYFDW(94, OUTCNT) = If(dbReader("tb1_J164508") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164508"))).ToString("000000000000"))
                    '98サ　納付金　前期高齢者納付金等　Ａ210＠1-23
                    JISYFDW(95, OUTCNT) = If(dbReader("tb1_J164109") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164109"))).ToString("000000000000"))
                    '98サ　納付金　後期高齢者支援金等　Ａ220＠1-23
                    JISYFDW(96, OUTCNT) = If(dbReader("tb1_J164509") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J164509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J164509"))).ToString("000000000000"))
                    '98サ　納付金　過年度分介給付費用等　Ａ240＠2-2-1
                    JISYFDW(97, OUTCNT) = If(CDbl(J1791) >= 0, "0" & Math.Abs(Decimal.Parse(J1791)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1791)).ToString("000000000000"))

                    ' Every amount slot from 77 onward follows the same rule: a leading "0" for
                    ' zero or positive values or "-" for negative ones, then the absolute value
                    ' padded to 12 digits, e.g. −1234 gives "-000000001234" and 5 gives
                    ' "0000000000005". A value with more than 12 digits makes the field longer
                    ' than 13 characters.
                    JISYFDW(98, OUTCNT) = If(dbReader("tb1_J1801") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J1801"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J1801"))).ToString("000000000000"))
                    ' Slots 98 to 101 take the four J18 columns in the order they were selected.
                    JISYFDW(99, OUTCNT) = If(dbReader("tb1_J1805") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J1805"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J1805"))).ToString("000000000000"))

                    ' These last two amounts complete the record at slot 101, so the higher slots
                    ' up to 200 stay unassigned here.
                    JISYFDW(100, OUTCNT) = If(dbReader("tb1_J1811") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J1811"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J1811"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(dbReader("tb1_J1815") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J1815"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J1815"))).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name so the caller can tell which step failed.
            Throw New Exception("DJOY06011109 " & ex.Message, ex)
        Finally
            ' Both readers are disposed here whether the loop finished or threw, and the secondary
            ' one may be Nothing if no row was read.
            If dbReader2 IsNot Nothing Then dbReader2.Dispose()
            If Not dbReader Is Nothing Then
                dbReader.Dispose()
            End If
        End Try

        ' Reached only when the Try finished without an exception, including the case with no
        ' matching rows.
        DJOY06011109 = True

    End Function

End Class
