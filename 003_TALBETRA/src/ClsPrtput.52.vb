' Rebuilds two work tables, JISYFINP3 and JISYFINP4, with one placeholder row for each key in
' JISY08F21E that matches the current NENDO, the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and an HCD choice set by
' the g選択 argument. J07024FS3 and J07024FS4 take the same path and differ only in the target table
' and its J3/J4 column prefix: empty the table, read the matching keys through an ODBC reader,
' then run one insert per key. Each inserted row holds the key columns, fifteen nulls in its first
' column group and zeros in the other 120 columns. Both methods read the shared globals gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the shared db object, so these must be set before either is
' called.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.SqlClient

Partial Public Class ClsPrtput

#Region "Declare"
    'データベースコントロール

#End Region

    ''　クエリの登録　（JISY07024　追加分（追加）詳細出力用）/*21/02/04*/
    Public Function J07024FS3(ByVal g選択 As Integer) As Boolean
        ' The reader is declared outside the Try so the Finally block can reach it. It stays
        ' Nothing if the delete or the select throws first.
        Dim dr As OdbcDataReader = Nothing

        ' Preset to False, but every failure ends in the Catch rethrow. A caller therefore gets
        ' either True or an exception, never False.
        J07024FS3 = False

        ' Clears every row in the table, not only rows for the current NENDO or TCD. Afterwards
        ' the table holds only the keys this call inserts.
        Dim TSQL As String = "delete from JISYFINP3;"

        Dim SSQL As String = "select "
        ' The tb1_ aliases are the names dr.Item reads further down, so renaming one here means
        ' renaming it there too. Only the three key columns are read; every other value in the new
        ' row is a literal.
        SSQL = SSQL & " tb1.NENDO as tb1_NENDO"
        SSQL = SSQL & ",tb1.TCD as tb1_TCD"
        SSQL = SSQL & ",tb1.HCD as tb1_HCD"
        ' NENDO is compared as quoted text, while TCD and HCD are compared as unquoted numbers
        ' built from the globals' ToString.
        SSQL = SSQL & " from JISY08F21E as tb1"
        ' The OR chooses which HCDs qualify. With g選択 = 0, only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches,
        ' e.g. 12 gives just HCD 12. With g選択 = 1, every HCD whose 保険者マスタ row for the same TCD has
        ' SEL = 1 matches, and a missing master row gives null, which never equals 1. Any other
        ' g選択 makes both branches false, so no keys are read. The fixed limits keep HCD within 1
        ' to 299 (001 is the number 1) and DIV = 1, so gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 300 finds nothing.
        SSQL = SSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1))  and  tb1.HCD between 001 and 299  and  tb1.DIV = 1"

        Try
            ' The delete runs first and inside the Try. If the select or any insert then fails,
            ' nothing here restores the removed rows, so the table is left empty or partly filled.
            db.ExecuteSql(TSQL, -1)                        '2013.12.03
            ' ExecuteSql2 supplies the reader over the key rows. It stays open while the inserts
            ' run and is only disposed in Finally.
            dr = db.ExecuteSql2(SSQL, -1)                  '2013.12.03

            ' With no matching keys the loop is skipped, the method still returns True, and
            ' JISYFINP3 is left empty.
            If dr.HasRows Then

                ' Moves forward one key row per pass until Read returns False. Each pass builds
                ' and runs its own insert.
                Do Until (dr.Read = False)
                    ' After the three keys, the column list names nine groups of fifteen: J3010,
                    ' J3011 to J3015, then J3017 to J3019, each followed by 01 to 15. Values are
                    ' matched to columns purely by position, so any column added or removed here
                    ' needs the same change in the values list.
                    Dim ISQL As String = "insert into JISYFINP3("

                    ISQL = ISQL & "  NENDO"
                    ISQL = ISQL & " ,TCD"
                    ISQL = ISQL & " ,HCD"
                    ISQL = ISQL & " ,J301001"
                    ISQL = ISQL & " ,J301002"
                    ISQL = ISQL & " ,J301003"
                    ISQL = ISQL & " ,J301004"
                    ISQL = ISQL & " ,J301005"
                    ISQL = ISQL & " ,J301006"
                    ISQL = ISQL & " ,J301007"
                    ISQL = ISQL & " ,J301008"
                    ISQL = ISQL & " ,J301009"
                    ISQL = ISQL & " ,J301010"
                    ISQL = ISQL & " ,J301011"
                    ISQL = ISQL & " ,J301012"
                    ISQL = ISQL & " ,J301013"
                    ISQL = ISQL & " ,J301014"
                    ISQL = ISQL & " ,J301015"
                    ISQL = ISQL & " ,J301101"
                    ISQL = ISQL & " ,J301102"
                    ISQL = ISQL & " ,J301103"
                    ISQL = ISQL & " ,J301104"
                    ISQL = ISQL & " ,J301105"
                    ISQL = ISQL & " ,J301106"
                    ISQL = ISQL & " ,J301107"
                    ISQL = ISQL & " ,J301108"
                    ISQL = ISQL & " ,J301109"
                    ISQL = ISQL & " ,J301110"
                    ISQL = ISQL & " ,J301111"
                    ISQL = ISQL & " ,J301112"
                    ISQL = ISQL & " ,J301113"
                    ISQL = ISQL & " ,J301114"
                    ISQL = ISQL & " ,J301115"
                    ISQL = ISQL & " ,J301201"
                    ISQL = ISQL & " ,J301202"
                    ISQL = ISQL & " ,J301203"
                    ISQL = ISQL & " ,J301204"
                    ISQL = ISQL & " ,J301205"
                    ISQL = ISQL & " ,J301206"
                    ISQL = ISQL & " ,J301207"
                    ISQL = ISQL & " ,J301208"
                    ISQL = ISQL & " ,J301209"
                    ISQL = ISQL & " ,J301210"
                    ISQL = ISQL & " ,J301211"
                    ISQL = ISQL & " ,J301212"
                    ISQL = ISQL & " ,J301213"
                    ISQL = ISQL & " ,J301214"
                    ISQL = ISQL & " ,J301215"
                    ISQL = ISQL & " ,J301301"
                    ISQL = ISQL & " ,J301302"
                    ISQL = ISQL & " ,J301303"
                    ISQL = ISQL & " ,J301304"
                    ISQL = ISQL & " ,J301305"
                    ISQL = ISQL & " ,J301306"
                    ISQL = ISQL & " ,J301307"
                    ISQL = ISQL & " ,J301308"
                    ISQL = ISQL & " ,J301309"
                    ISQL = ISQL & " ,J301310"
                    ISQL = ISQL & " ,J301311"
                    ISQL = ISQL & " ,J301312"
                    ISQL = ISQL & " ,J301313"
                    ISQL = ISQL & " ,J301314"
                    ISQL = ISQL & " ,J301315"
                    ISQL = ISQL & " ,J301401"
                    ISQL = ISQL & " ,J301402"
                    ISQL = ISQL & " ,J301403"
                    ISQL = ISQL & " ,J301404"
                    ISQL = ISQL & " ,J301405"
                    ISQL = ISQL & " ,J301406"
                    ISQL = ISQL & " ,J301407"
                    ISQL = ISQL & " ,J301408"
                    ISQL = ISQL & " ,J301409"
                    ISQL = ISQL & " ,J301410"
                    ISQL = ISQL & " ,J301411"
                    ISQL = ISQL & " ,J301412"
                    ISQL = ISQL & " ,J301413"
                    ISQL = ISQL & " ,J301414"
                    ISQL = ISQL & " ,J301415"
                    ISQL = ISQL & " ,J301501"
                    ISQL = ISQL & " ,J301502"
                    ISQL = ISQL & " ,J301503"
                    ISQL = ISQL & " ,J301504"
                    ISQL = ISQL & " ,J301505"
                    ISQL = ISQL & " ,J301506"
                    ISQL = ISQL & " ,J301507"
                    ISQL = ISQL & " ,J301508"
                    ISQL = ISQL & " ,J301509"
                    ISQL = ISQL & " ,J301510"
                    ISQL = ISQL & " ,J301511"
                    ISQL = ISQL & " ,J301512"
                    ISQL = ISQL & " ,J301513"
                    ISQL = ISQL & " ,J301514"
                    ISQL = ISQL & " ,J301515"

                    ' The J3017 group follows J3015 directly; there are no J3016 columns, and the
                    ' values list below has no slot for them either.
                    ISQL = ISQL & " ,J301701"
                    ISQL = ISQL & " ,J301702"
                    ISQL = ISQL & " ,J301703"
                    ISQL = ISQL & " ,J301704"
                    ISQL = ISQL & " ,J301705"
                    ISQL = ISQL & " ,J301706"
                    ISQL = ISQL & " ,J301707"
                    ISQL = ISQL & " ,J301708"
                    ISQL = ISQL & " ,J301709"
                    ISQL = ISQL & " ,J301710"
                    ISQL = ISQL & " ,J301711"
                    ISQL = ISQL & " ,J301712"
                    ISQL = ISQL & " ,J301713"
                    ISQL = ISQL & " ,J301714"
                    ISQL = ISQL & " ,J301715"

                    ISQL = ISQL & " ,J301801"
                    ISQL = ISQL & " ,J301802"
                    ISQL = ISQL & " ,J301803"
                    ISQL = ISQL & " ,J301804"
                    ISQL = ISQL & " ,J301805"
                    ISQL = ISQL & " ,J301806"
                    ISQL = ISQL & " ,J301807"
                    ISQL = ISQL & " ,J301808"
                    ISQL = ISQL & " ,J301809"
                    ISQL = ISQL & " ,J301810"
                    ISQL = ISQL & " ,J301811"
                    ISQL = ISQL & " ,J301812"
                    ISQL = ISQL & " ,J301813"
                    ISQL = ISQL & " ,J301814"
                    ISQL = ISQL & " ,J301815"

                    ISQL = ISQL & " ,J301901"
                    ISQL = ISQL & " ,J301902"
                    ISQL = ISQL & " ,J301903"
                    ISQL = ISQL & " ,J301904"
                    ISQL = ISQL & " ,J301905"
                    ISQL = ISQL & " ,J301906"
                    ISQL = ISQL & " ,J301907"
                    ISQL = ISQL & " ,J301908"
                    ISQL = ISQL & " ,J301909"
                    ISQL = ISQL & " ,J301910"
                    ISQL = ISQL & " ,J301911"
                    ISQL = ISQL & " ,J301912"
                    ISQL = ISQL & " ,J301913"
                    ISQL = ISQL & " ,J301914"
                    ISQL = ISQL & " ,J301915"
                    ' The column list ends with 138 names: three keys plus 135 J301 columns.
                    ISQL = ISQL & ")"
                    ' Values follow the column order: NENDO, TCD and HCD from the reader, then 15
                    ' nulls for J301001 to J301015, then 120 zeros for J301101 through J301915.
                    ISQL = ISQL & " values("
                    ' NENDO is wrapped in single quotes as text, matching how the select compares
                    ' it. With Option Strict Off, + joins the reader's object value as a string.
                    ISQL += " '" + dr.Item("tb1_NENDO") + "'"
                    ' TCD and HCD are written unquoted through ToString, so the database receives
                    ' them as numeric literals.
                    ISQL = ISQL & "," & dr.Item("tb1_TCD").ToString
                    ISQL = ISQL & "," & dr.Item("tb1_HCD").ToString

                    '**** 2021/01/29 add **** ->
                    ISQL = ISQL & ",null"
                    ' This line and the null just above it, fifteen in all, fill J301001 to
                    ' J301015. These are the only columns the row leaves null.
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"

                    ' First of eight blocks of fifteen zeros; this block fills J301101 to J301115.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J301201 to J301215.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J301301 to J301315.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J301401 to J301415.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J301501 to J301515, the last block before the gap where J3016
                    ' would be.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J301701 to J301715.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J301801 to J301815.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J301901 to J301915. After this block the value count is 138, equal
                    ' to the column count.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Closes the values list. A mismatch between value and column counts would
                    ' make each insert fail at run time.
                    ISQL = ISQL & ");"

                    ' Runs one insert per key row. If any row fails, control jumps to Catch and
                    ' the rows already inserted stay in the table.
                    db.ExecuteSql(ISQL, -1)                        '2013.12.03
                Loop

            End If

            ' Set only after every key row has been inserted, or when there were none.
            J07024FS3 = True

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException, so a caller can tell which of the paired methods failed.
            Throw New Exception("J07024FS3 " + ex.Message, ex)
        Finally
            ' Disposes the reader on both success and failure. The Nothing check covers a failure
            ' before ExecuteSql2 returned.
            If dr Is Nothing = False Then dr.Dispose()
        End Try
    End Function

    ''　クエリの登録　（JISY07024　追加分（廃止）詳細出力用）/*21/02/04*/
    Public Function J07024FS4(ByVal g選択 As Integer) As Boolean
        ' Same flow as J07024FS3, but it fills JISYFINP4 and its J4 columns. The reader is again
        ' declared before the Try so Finally can dispose it.
        Dim dr As OdbcDataReader = Nothing

        ' As in J07024FS3, the caller receives True or an exception, never this False.
        J07024FS4 = False

        ' Removes all rows of JISYFINP4 whatever their key, so only this call's keys remain
        ' afterwards.
        Dim TSQL As String = "delete from JISYFINP4;"

        Dim SSQL As String = "select "
        SSQL = SSQL & " tb1.NENDO as tb1_NENDO"
        SSQL = SSQL & ",tb1.TCD as tb1_TCD"
        SSQL = SSQL & ",tb1.HCD as tb1_HCD"
        SSQL = SSQL & " from JISY08F21E as tb1"
        ' The filter is identical to J07024FS3's. g選択 = 0 picks only the single HCD in
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, g選択 = 1 picks every HCD flagged SEL = 1 in 保険者マスタ for the TCD, and HCD
        ' outside 1 to 299 or DIV other than 1 is excluded. For example, g選択 = 1 with SEL = 1 on
        ' HCDs 3 and 40 yields two rows, and g選択 = 2 yields none.
        SSQL = SSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1))  and  tb1.HCD between 001 and 299  and  tb1.DIV = 1"

        Try
            ' The delete comes before the read and is not undone if a later step throws.
            db.ExecuteSql(TSQL, -1)                        '2013.12.03
            ' The reader stays open across all the inserts in the loop below.
            dr = db.ExecuteSql2(SSQL, -1)                  '2013.12.03

            ' An empty result still counts as success and leaves JISYFINP4 empty.
            If dr.HasRows Then

                ' One insert statement is built and run for each key row read.
                Do Until (dr.Read = False)
                    ' The column layout mirrors JISYFINP3 with J4 in place of J3: three keys, then
                    ' 135 columns in groups J4010 to J4015 and J4017 to J4019, with no J4016
                    ' group. Any change must be matched position for position in the values list.
                    Dim ISQL As String = "insert into JISYFINP4("

                    ISQL = ISQL & "  NENDO"
                    ISQL = ISQL & " ,TCD"
                    ISQL = ISQL & " ,HCD"
                    ISQL = ISQL & " ,J401001"
                    ISQL = ISQL & " ,J401002"
                    ISQL = ISQL & " ,J401003"
                    ISQL = ISQL & " ,J401004"
                    ISQL = ISQL & " ,J401005"
                    ISQL = ISQL & " ,J401006"
                    ISQL = ISQL & " ,J401007"
                    ISQL = ISQL & " ,J401008"
                    ISQL = ISQL & " ,J401009"
                    ISQL = ISQL & " ,J401010"
                    ISQL = ISQL & " ,J401011"
                    ISQL = ISQL & " ,J401012"
                    ISQL = ISQL & " ,J401013"
                    ISQL = ISQL & " ,J401014"
                    ISQL = ISQL & " ,J401015"
                    ISQL = ISQL & " ,J401101"
                    ISQL = ISQL & " ,J401102"
                    ISQL = ISQL & " ,J401103"
                    ISQL = ISQL & " ,J401104"
                    ISQL = ISQL & " ,J401105"
                    ISQL = ISQL & " ,J401106"
                    ISQL = ISQL & " ,J401107"
                    ISQL = ISQL & " ,J401108"
                    ISQL = ISQL & " ,J401109"
                    ISQL = ISQL & " ,J401110"
                    ISQL = ISQL & " ,J401111"
                    ISQL = ISQL & " ,J401112"
                    ISQL = ISQL & " ,J401113"
                    ISQL = ISQL & " ,J401114"
                    ISQL = ISQL & " ,J401115"
                    ISQL = ISQL & " ,J401201"
                    ISQL = ISQL & " ,J401202"
                    ISQL = ISQL & " ,J401203"
                    ISQL = ISQL & " ,J401204"
                    ISQL = ISQL & " ,J401205"
                    ISQL = ISQL & " ,J401206"
                    ISQL = ISQL & " ,J401207"
                    ISQL = ISQL & " ,J401208"
                    ISQL = ISQL & " ,J401209"
                    ISQL = ISQL & " ,J401210"
                    ISQL = ISQL & " ,J401211"
                    ISQL = ISQL & " ,J401212"
                    ISQL = ISQL & " ,J401213"
                    ISQL = ISQL & " ,J401214"
                    ISQL = ISQL & " ,J401215"
                    ISQL = ISQL & " ,J401301"
                    ISQL = ISQL & " ,J401302"
                    ISQL = ISQL & " ,J401303"
                    ISQL = ISQL & " ,J401304"
                    ISQL = ISQL & " ,J401305"
                    ISQL = ISQL & " ,J401306"
                    ISQL = ISQL & " ,J401307"
                    ISQL = ISQL & " ,J401308"
                    ISQL = ISQL & " ,J401309"
                    ISQL = ISQL & " ,J401310"
                    ISQL = ISQL & " ,J401311"
                    ISQL = ISQL & " ,J401312"
                    ISQL = ISQL & " ,J401313"
                    ISQL = ISQL & " ,J401314"
                    ISQL = ISQL & " ,J401315"
                    ISQL = ISQL & " ,J401401"
                    ISQL = ISQL & " ,J401402"
                    ISQL = ISQL & " ,J401403"
                    ISQL = ISQL & " ,J401404"
                    ISQL = ISQL & " ,J401405"
                    ISQL = ISQL & " ,J401406"
                    ISQL = ISQL & " ,J401407"
                    ISQL = ISQL & " ,J401408"
                    ISQL = ISQL & " ,J401409"
                    ISQL = ISQL & " ,J401410"
                    ISQL = ISQL & " ,J401411"
                    ISQL = ISQL & " ,J401412"
                    ISQL = ISQL & " ,J401413"
                    ISQL = ISQL & " ,J401414"
                    ISQL = ISQL & " ,J401415"
                    ISQL = ISQL & " ,J401501"
                    ISQL = ISQL & " ,J401502"
                    ISQL = ISQL & " ,J401503"
                    ISQL = ISQL & " ,J401504"
                    ISQL = ISQL & " ,J401505"
                    ISQL = ISQL & " ,J401506"
                    ISQL = ISQL & " ,J401507"
                    ISQL = ISQL & " ,J401508"
                    ISQL = ISQL & " ,J401509"
                    ISQL = ISQL & " ,J401510"
                    ISQL = ISQL & " ,J401511"
                    ISQL = ISQL & " ,J401512"
                    ISQL = ISQL & " ,J401513"
                    ISQL = ISQL & " ,J401514"
                    ISQL = ISQL & " ,J401515"

                    ' J4017 follows J4015 directly; the values list below has no slot for a J4016
                    ' group.
                    ISQL = ISQL & " ,J401701"
                    ISQL = ISQL & " ,J401702"
                    ISQL = ISQL & " ,J401703"
                    ISQL = ISQL & " ,J401704"
                    ISQL = ISQL & " ,J401705"
                    ISQL = ISQL & " ,J401706"
                    ISQL = ISQL & " ,J401707"
                    ISQL = ISQL & " ,J401708"
                    ISQL = ISQL & " ,J401709"
                    ISQL = ISQL & " ,J401710"
                    ISQL = ISQL & " ,J401711"
                    ISQL = ISQL & " ,J401712"
                    ISQL = ISQL & " ,J401713"
                    ISQL = ISQL & " ,J401714"
                    ISQL = ISQL & " ,J401715"

                    ISQL = ISQL & " ,J401801"
                    ISQL = ISQL & " ,J401802"
                    ISQL = ISQL & " ,J401803"
                    ISQL = ISQL & " ,J401804"
                    ISQL = ISQL & " ,J401805"
                    ISQL = ISQL & " ,J401806"
                    ISQL = ISQL & " ,J401807"
                    ISQL = ISQL & " ,J401808"
                    ISQL = ISQL & " ,J401809"
                    ISQL = ISQL & " ,J401810"
                    ISQL = ISQL & " ,J401811"
                    ISQL = ISQL & " ,J401812"
                    ISQL = ISQL & " ,J401813"
                    ISQL = ISQL & " ,J401814"
                    ISQL = ISQL & " ,J401815"

                    ISQL = ISQL & " ,J401901"
                    ISQL = ISQL & " ,J401902"
                    ISQL = ISQL & " ,J401903"
                    ISQL = ISQL & " ,J401904"
                    ISQL = ISQL & " ,J401905"
                    ISQL = ISQL & " ,J401906"
                    ISQL = ISQL & " ,J401907"
                    ISQL = ISQL & " ,J401908"
                    ISQL = ISQL & " ,J401909"
                    ISQL = ISQL & " ,J401910"
                    ISQL = ISQL & " ,J401911"
                    ISQL = ISQL & " ,J401912"
                    ISQL = ISQL & " ,J401913"
                    ISQL = ISQL & " ,J401914"
                    ISQL = ISQL & " ,J401915"
                    ' The column list ends with 138 names.
                    ISQL = ISQL & ")"
                    ' Values are three keys, then 15 nulls for J401001 to J401015, then 120 zeros
                    ' for J401101 through J401915.
                    ISQL = ISQL & " values("
                    ' NENDO is quoted as text, consistent with the select's filter on it.
                    ISQL += " '" + dr.Item("tb1_NENDO") + "'"
                    ' TCD and HCD are inserted as unquoted numeric literals.
                    ISQL = ISQL & "," & dr.Item("tb1_TCD").ToString
                    ISQL = ISQL & "," & dr.Item("tb1_HCD").ToString

                    '**** 2021/01/29 add **** ->
                    ISQL = ISQL & ",null"
                    ' With the null just above, fifteen nulls fill J401001 to J401015.
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"
                    ISQL = ISQL & ",null"

                    ' Zeros for J401101 to J401115.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J401201 to J401215.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J401301 to J401315.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J401401 to J401415.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J401501 to J401515.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J401701 to J401715.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J401801 to J401815.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Zeros for J401901 to J401915, bringing the value count to 138.
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"
                    ISQL = ISQL & ",0"

                    ' Closes the values list; its count must stay equal to the 138 columns named
                    ' above.
                    ISQL = ISQL & ");"

                    ' A failing insert stops the loop through Catch, and earlier rows remain in
                    ' JISYFINP4.
                    db.ExecuteSql(ISQL, -1)                        '2013.12.03
                Loop

            End If

            ' Set only after the loop finishes without error.
            J07024FS4 = True

        Catch ex As Exception
            ' The J07024FS4 prefix tells this failure apart from J07024FS3's, and the inner
            ' exception keeps the original cause.
            Throw New Exception("J07024FS4 " + ex.Message, ex)
        Finally
            ' Disposes the reader whichever way the Try ends. It is skipped when the reader was
            ' never assigned.
            If dr Is Nothing = False Then dr.Dispose()
        End Try
    End Function
End Class
