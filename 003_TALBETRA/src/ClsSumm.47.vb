' Builds year-level aggregate rows with SQL text sent through db. JBG公集1 sums the J columns of
' JISNG rows for year gﾈﾝﾄﾞ and area gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, keeping only HCD 1 to 299 whose 報告マスタ row has
' J_ADD = 1. It then derives balance and total columns and replaces the JBNG row with HCD 999 for
' that year and area. JK41B公集0 removes every JISK04B公 row of the year, and JK41B公集1 adds one
' zero-filled row keyed by the current globals. The methods read the shared fields gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv (JK41B公集0 reads only gﾈﾝﾄﾞ), so these must be set before
' any call; each returns True or throws.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsSumm


    '------------------------------
    '社会福祉施設経営概況(総括表)
    '        事業活動 第一表-1
    '------------------------------
    '積上げ　第一表-1  法人
    Public Function JBG公集1() As Boolean

        ' Declared outside the Try and set to Nothing so the Finally block can test and dispose it
        ' even when ExecuteSql2 throws before assigning it.
        Dim Reader As OdbcDataReader = Nothing
        Dim wkstr As String
        Dim swStr As String
        ' Set to True only after all SQL has run; every failure is rethrown from the Catch, so a
        ' value that is returned is always True.
        Dim blnReader As Boolean = False

        ' The key is the four-digit year of gﾈﾝﾄﾞ, six zeros, then gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' and gdiv padded to 2, 3 and 2 digits. With 5, 12 and 1, the part after the year is
        ' 0000000501201. It overwrites the shared gchkkey field, and the insert below reads it
        ' from there.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '削除

        wkstr = "delete from JBNG"

        ' This delete matches hcd 999, the summary row inserted below, and does not filter on
        ' div.
        wkstr &= " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = " & 999 & ";"

        ' sum集計(SQL)

        swStr = "select "

        ' Each tb1_ alias is read back by name further down, so renaming an alias means changing
        ' the matching Reader lookup. Balance and total columns are not summed here; they are
        ' recomputed below from these sums.
        swStr &= " NENDO as tb1_NENDO "
        swStr &= ",TCD   as tb1_TCD "
        swStr &= ",sum(J0011) as tb1_J0011"
        swStr &= ",sum(J0012) as tb1_J0012"
        swStr &= ",sum(J0013) as tb1_J0013"
        swStr &= ",sum(J0014) as tb1_J0014"
        swStr &= ",sum(J0021) as tb1_J0021"
        swStr &= ",sum(J0022) as tb1_J0022"
        swStr &= ",sum(J0023) as tb1_J0023"
        swStr &= ",sum(J0024) as tb1_J0024"
        swStr &= ",sum(J0031) as tb1_J0031"
        swStr &= ",sum(J0032) as tb1_J0032"
        swStr &= ",sum(J0033) as tb1_J0033"
        swStr &= ",sum(J0034) as tb1_J0034"
        swStr &= ",sum(J0041) as tb1_J0041"
        swStr &= ",sum(J0042) as tb1_J0042"
        swStr &= ",sum(J0043) as tb1_J0043"
        swStr &= ",sum(J0044) as tb1_J0044"
        swStr &= ",sum(J0051) as tb1_J0051"
        swStr &= ",sum(J0052) as tb1_J0052"
        swStr &= ",sum(J0053) as tb1_J0053"
        swStr &= ",sum(J0054) as tb1_J0054"
        swStr &= ",sum(J0061) as tb1_J0061"
        swStr &= ",sum(J0062) as tb1_J0062"
        swStr &= ",sum(J0063) as tb1_J0063"
        swStr &= ",sum(J0064) as tb1_J0064"
        swStr &= ",sum(J0071) as tb1_J0071"
        swStr &= ",sum(J0072) as tb1_J0072"
        swStr &= ",sum(J0075) as tb1_J0075"
        swStr &= ",sum(J0131) as tb1_J0131"
        swStr &= ",sum(J0132) as tb1_J0132"
        swStr &= ",sum(J0135) as tb1_J0135"
        swStr &= ",sum(J0082) as tb1_J0082"
        swStr &= ",sum(J0085) as tb1_J0085"
        swStr &= ",sum(J0091) as tb1_J0091"
        swStr &= ",sum(J0092) as tb1_J0092"
        swStr &= ",sum(J0095) as tb1_J0095"
        swStr &= ",sum(J0121) as tb1_J0121"
        swStr &= ",sum(J0122) as tb1_J0122"
        swStr &= ",sum(J0125) as tb1_J0125"
        swStr &= ",sum(J0101) as tb1_J0101"
        swStr &= ",sum(J0102) as tb1_J0102"
        swStr &= ",sum(J0105) as tb1_J0105"

        swStr &= " from JISNG as tb1"

        ' NENDO and TCD are fixed to single values, and the grouping is by those same two columns,
        ' so the query returns at most one row. If an HCD has no 報告マスタ row, the subquery yields
        ' null, which never equals 1, so that HCD drops out as well. The 999 summary row lies
        ' outside 1 to 299 and is never summed into itself.
        swStr &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  " & " and " & " tb1.HCD between 001 and 299 " & " and " & "  (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1" & " and tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & " tb1.HCD between 001 and 299 " & " and " & "  (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1" & " group by nendo, tcd;"

        ' The delete runs after the sums have been read, just before the insert, and no transaction
        ' is opened here, so if the insert fails, or the select finds no rows, no summary row is
        ' left; if reading the sums fails, the old one stays.
        Try

            ' ExecuteSql2 returns an open reader over the aggregate result; it stays open until
            ' the Finally block.
            Reader = db.ExecuteSql2(swStr)

            ' Because of the group by, no matching detail rows means no result row at all rather
            ' than a row of nulls, and that case goes to the Else branch.
            If Reader.HasRows Then

                ' Only one row is read. The return value of Read is not checked, since HasRows
                ' already showed that a row exists.
                Reader.Read()

                Dim JB0011 As Decimal
                Dim JB0012 As Decimal
                Dim JB0013 As Decimal
                Dim JB0014 As Decimal
                Dim JB0015 As Decimal
                Dim JB0021 As Decimal
                Dim JB0022 As Decimal
                Dim JB0023 As Decimal
                Dim JB0024 As Decimal
                Dim JB0025 As Decimal
                Dim JB0031 As Decimal
                Dim JB0032 As Decimal
                Dim JB0033 As Decimal
                Dim JB0034 As Decimal
                Dim JB0035 As Decimal
                Dim JB0041 As Decimal
                Dim JB0042 As Decimal
                Dim JB0043 As Decimal
                Dim JB0044 As Decimal
                Dim JB0045 As Decimal
                Dim JB0051 As Decimal
                Dim JB0052 As Decimal
                Dim JB0053 As Decimal
                Dim JB0054 As Decimal
                Dim JB0055 As Decimal
                Dim JB0061 As Decimal
                Dim JB0062 As Decimal
                Dim JB0063 As Decimal
                Dim JB0064 As Decimal
                Dim JB0065 As Decimal
                Dim JB0071 As Decimal
                Dim JB0072 As Decimal
                Dim JB0073 As Decimal
                Dim JB0075 As Decimal
                Dim JB0131 As Decimal
                Dim JB0132 As Decimal
                Dim JB0133 As Decimal
                Dim JB0135 As Decimal
                Dim JB0082 As Decimal
                Dim JB0083 As Decimal
                Dim JB0085 As Decimal
                Dim JB0091 As Decimal
                Dim JB0092 As Decimal
                Dim JB0093 As Decimal
                Dim JB0095 As Decimal
                Dim JB0121 As Decimal
                Dim JB0122 As Decimal
                Dim JB0123 As Decimal
                Dim JB0125 As Decimal
                Dim JB0101 As Decimal
                Dim JB0102 As Decimal
                Dim JB0103 As Decimal
                Dim JB0105 As Decimal
                Dim JB0111 As Decimal
                Dim JB0112 As Decimal
                Dim JB0113 As Decimal
                Dim JB0115 As Decimal


                ' A sum that comes back as database null cannot be converted to Decimal. The
                ' resulting error reaches the Catch before either statement runs, so the old
                ' summary row stays.
                JB0011 = Reader("tb1_J0011")
                JB0012 = Reader("tb1_J0012")
                JB0013 = Reader("tb1_J0013")
                JB0014 = Reader("tb1_J0014")
                ' Groups 01 to 06 share the shape x5 = x1 - x2 + x3 + x4. For example, 100, 30, 5
                ' and 2 give 100 - 30 + 5 + 2 = 77.
                JB0015 = JB0011 - JB0012 + JB0013 + JB0014


                JB0021 = Reader("tb1_J0021")
                JB0022 = Reader("tb1_J0022")
                JB0023 = Reader("tb1_J0023")
                JB0024 = Reader("tb1_J0024")
                JB0025 = JB0021 - JB0022 + JB0023 + JB0024

                JB0031 = Reader("tb1_J0031")
                JB0032 = Reader("tb1_J0032")
                JB0033 = Reader("tb1_J0033")
                JB0034 = Reader("tb1_J0034")
                JB0035 = JB0031 - JB0032 + JB0033 + JB0034

                JB0041 = Reader("tb1_J0041")
                JB0042 = Reader("tb1_J0042")
                JB0043 = Reader("tb1_J0043")
                JB0044 = Reader("tb1_J0044")
                JB0045 = JB0041 - JB0042 + JB0043 + JB0044

                JB0051 = Reader("tb1_J0051")
                JB0052 = Reader("tb1_J0052")
                JB0053 = Reader("tb1_J0053")
                JB0054 = Reader("tb1_J0054")
                JB0055 = JB0051 - JB0052 + JB0053 + JB0054

                JB0061 = Reader("tb1_J0061")
                JB0062 = Reader("tb1_J0062")
                JB0063 = Reader("tb1_J0063")
                JB0064 = Reader("tb1_J0064")
                JB0065 = JB0061 - JB0062 + JB0063 + JB0064

                JB0071 = Reader("tb1_J0071")
                JB0072 = Reader("tb1_J0072")
                JB0075 = Reader("tb1_J0075")
                ' Groups 07, 13, 09, 12 and 10 have no x4 column and derive x3 = x1 - x2 - x5. For
                ' example, 500, 200 and 50 give 250.
                JB0073 = JB0071 - JB0072 - JB0075


                JB0131 = Reader("tb1_J0131")
                JB0132 = Reader("tb1_J0132")
                JB0135 = Reader("tb1_J0135")
                JB0133 = JB0131 - JB0132 - JB0135

                JB0082 = Reader("tb1_J0082")
                JB0085 = Reader("tb1_J0085")
                ' Group 08 has no first column, so its x3 starts from zero. With J0082 at 40 and
                ' J0085 at 10, JB0083 is -50.
                JB0083 = 0 - JB0082 - JB0085

                JB0091 = Reader("tb1_J0091")
                JB0092 = Reader("tb1_J0092")
                JB0095 = Reader("tb1_J0095")
                JB0093 = JB0091 - JB0092 - JB0095

                JB0121 = Reader("tb1_J0121")
                JB0122 = Reader("tb1_J0122")
                JB0125 = Reader("tb1_J0125")
                JB0123 = JB0121 - JB0122 - JB0125

                JB0101 = Reader("tb1_J0101")
                JB0102 = Reader("tb1_J0102")
                JB0105 = Reader("tb1_J0105")
                JB0103 = JB0101 - JB0102 - JB0105

                ' The group 11 totals add groups 07, 08, 09 and 10 column by column, and JB0111
                ' has no group 08 term because that group has no first column. Groups 13 and 12
                ' are not part of these totals.
                JB0111 = JB0071 + JB0091 + JB0101
                JB0112 = JB0072 + JB0082 + JB0092 + JB0102
                JB0113 = JB0073 + JB0083 + JB0093 + JB0103
                JB0115 = JB0075 + JB0085 + JB0095 + JB0105


                '追加
                swStr = "insert into JBNG("

                ' The column list and the value list below are matched only by position. Any
                ' column added, removed or moved must change at the same place in both lists.
                swStr = swStr & "  NENDO"
                swStr = swStr & " ,TUKI"
                swStr = swStr & " ,TCD"
                swStr = swStr & " ,HCD"
                swStr = swStr & " ,DIV"
                swStr = swStr & " ,CHKKEY"
                swStr = swStr & " ,JB0011"
                swStr = swStr & " ,JB0012"
                swStr = swStr & " ,JB0013"
                swStr = swStr & " ,JB0014"
                swStr = swStr & " ,JB0015"
                swStr = swStr & " ,JB0021"
                swStr = swStr & " ,JB0022"
                swStr = swStr & " ,JB0023"
                swStr = swStr & " ,JB0024"
                swStr = swStr & " ,JB0025"
                swStr = swStr & " ,JB0031"
                swStr = swStr & " ,JB0032"
                swStr = swStr & " ,JB0033"
                swStr = swStr & " ,JB0034"
                swStr = swStr & " ,JB0035"
                swStr = swStr & " ,JB0041"
                swStr = swStr & " ,JB0042"
                swStr = swStr & " ,JB0043"
                swStr = swStr & " ,JB0044"
                swStr = swStr & " ,JB0045"
                swStr = swStr & " ,JB0051"
                swStr = swStr & " ,JB0052"
                swStr = swStr & " ,JB0053"
                swStr = swStr & " ,JB0054"
                swStr = swStr & " ,JB0055"
                swStr = swStr & " ,JB0061"
                swStr = swStr & " ,JB0062"
                swStr = swStr & " ,JB0063"
                swStr = swStr & " ,JB0064"
                swStr = swStr & " ,JB0065"
                swStr = swStr & " ,JB0071"
                swStr = swStr & " ,JB0072"
                swStr = swStr & " ,JB0073"
                swStr = swStr & " ,JB0075"
                swStr = swStr & " ,JB0131"
                swStr = swStr & " ,JB0132"
                swStr = swStr & " ,JB0133"
                swStr = swStr & " ,JB0135"
                swStr = swStr & " ,JB0082"
                swStr = swStr & " ,JB0083"
                swStr = swStr & " ,JB0085"
                swStr = swStr & " ,JB0091"
                swStr = swStr & " ,JB0092"
                swStr = swStr & " ,JB0093"
                swStr = swStr & " ,JB0095"
                swStr = swStr & " ,JB0121"
                swStr = swStr & " ,JB0122"
                swStr = swStr & " ,JB0123"
                swStr = swStr & " ,JB0125"
                swStr = swStr & " ,JB0101"
                swStr = swStr & " ,JB0102"
                swStr = swStr & " ,JB0103"
                swStr = swStr & " ,JB0105"
                swStr = swStr & " ,JB0111"
                swStr = swStr & " ,JB0112"
                swStr = swStr & " ,JB0113"
                swStr = swStr & " ,JB0115"


                swStr = swStr & ")"
                swStr = swStr & " values("

                ' TCD is taken from the result row, which equals gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ because of the
                ' where clause. TUKI is written as null.
                swStr = swStr & " '" & Reader("tb1_NENDO") & "'"

                swStr = swStr & ",null"
                swStr = swStr & "," & Reader("tb1_TCD")
                ' HCD is fixed at 999, while gchkkey was built from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so the stored
                ' key and HCD do not have to agree.
                swStr = swStr & "," & 999


                swStr = swStr & "," & gdiv

                swStr = swStr & ",'" & gchkkey & "'"


                swStr = swStr & "," & JB0011
                swStr = swStr & "," & JB0012
                swStr = swStr & "," & JB0013
                swStr = swStr & "," & JB0014
                swStr = swStr & "," & JB0015

                swStr = swStr & "," & JB0021
                swStr = swStr & "," & JB0022
                swStr = swStr & "," & JB0023
                swStr = swStr & "," & JB0024
                swStr = swStr & "," & JB0025


                swStr = swStr & "," & JB0031
                swStr = swStr & "," & JB0032
                swStr = swStr & "," & JB0033
                swStr = swStr & "," & JB0034
                swStr = swStr & "," & JB0035

                swStr = swStr & "," & JB0041
                swStr = swStr & "," & JB0042
                swStr = swStr & "," & JB0043
                swStr = swStr & "," & JB0044
                swStr = swStr & "," & JB0045

                swStr = swStr & "," & JB0051
                swStr = swStr & "," & JB0052
                swStr = swStr & "," & JB0053
                swStr = swStr & "," & JB0054
                swStr = swStr & "," & JB0055

                swStr = swStr & "," & JB0061
                swStr = swStr & "," & JB0062
                swStr = swStr & "," & JB0063
                swStr = swStr & "," & JB0064
                swStr = swStr & "," & JB0065

                swStr = swStr & "," & JB0071
                swStr = swStr & "," & JB0072
                swStr = swStr & "," & JB0073
                swStr = swStr & "," & JB0075

                swStr = swStr & "," & JB0131
                swStr = swStr & "," & JB0132
                swStr = swStr & "," & JB0133
                swStr = swStr & "," & JB0135

                swStr = swStr & "," & JB0082
                swStr = swStr & "," & JB0083
                swStr = swStr & "," & JB0085

                swStr = swStr & "," & JB0091
                swStr = swStr & "," & JB0092
                swStr = swStr & "," & JB0093
                swStr = swStr & "," & JB0095

                swStr = swStr & "," & JB0121
                swStr = swStr & "," & JB0122
                swStr = swStr & "," & JB0123
                swStr = swStr & "," & JB0125

                swStr = swStr & "," & JB0101
                swStr = swStr & "," & JB0102
                swStr = swStr & "," & JB0103
                swStr = swStr & "," & JB0105

                swStr = swStr & "," & JB0111
                swStr = swStr & "," & JB0112
                swStr = swStr & "," & JB0113
                swStr = swStr & "," & JB0115

                swStr = swStr & ");"

                '削除
                db.ExecuteSql(wkstr)
                ' The delete must run before the insert, because the new row also has HCD 999 and
                ' would otherwise be removed together with the old one.
                db.ExecuteSql(swStr)


            Else
                db.ExecuteSql(wkstr)
            End If

            ' Reached on both branches, after the insert or after the delete alone.
            blnReader = True

        Catch ex As Exception

            ' The caught exception is kept as the inner exception, and its message is prefixed
            ' with the function name so a caller can tell which step failed.
            Throw New Exception("JBG公集1 " & ex.Message, ex)

        Finally

            ' Runs on both branches and also when the exception is rethrown, so the reader is
            ' released in every case.
            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If
        End Try
        Return blnReader
    End Function

    '---------------------
    '公設に関する調書1   JK41B公
    '---------------------
    '公設データ クリア
    Public Function JK41B公集0() As Boolean

        Dim wkstr As String
        Dim blnReader As Boolean

        blnReader = False

        ' Clears every JISK04B公 row of year gﾈﾝﾄﾞ across all TCD, HCD and DIV values, not just the
        ' row that JK41B公集1 adds for the current globals.
        wkstr = "  Delete From JISK04B公 as tb1 "
        wkstr = wkstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        '削除
        Try
            ' Returns True only when the delete completed; a failure is rethrown with the function
            ' name prefixed.
            db.ExecuteSql(wkstr)
            blnReader = True

        Catch ex As Exception

            Throw New Exception("JK41B公集0 " & ex.Message, ex)

        End Try

        Return blnReader

    End Function

    '公設データ 追加
    Public Function JK41B公集1() As Boolean
        Dim wkstr As String
        Dim blnReader As Boolean
        blnReader = False

        ' Uses the same key layout as JBG公集1, but here the HCD written below is gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' itself, so the key and the row agree.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Try

            ' Nothing checks for an existing row with this key. Calling this twice without
            ' JK41B公集0 in between tries to add a second row, and whether that is refused depends
            ' on the table.
            wkstr = "insert into JISK04B公 ("
            wkstr &= " nendo"
            wkstr &= ",tuki"
            wkstr &= ",tcd"
            wkstr &= ",hcd"
            wkstr &= ",div"
            wkstr &= ",chkkey"
            wkstr &= ",j0011"
            wkstr &= ",j0012"
            wkstr &= ",j0021"
            wkstr &= ",j0061"
            wkstr &= ",j0062"
            wkstr &= ",j0071"
            wkstr &= ",j0072"
            wkstr &= ",j0081"
            wkstr &= ",j0082"
            wkstr &= ",j0091"
            wkstr &= ",j0092"
            wkstr &= ",sel"
            wkstr &= ",cdate"
            wkstr &= ")"


            wkstr &= " VALUES("

            wkstr &= " '" & gﾈﾝﾄﾞ & "'"
            wkstr &= ",null"
            wkstr &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            ' tcd, hcd and div are written as bare numbers, while nendo and chkkey are quoted as
            ' text.
            wkstr &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            wkstr &= "," & gdiv.ToString
            wkstr &= ",'" & gchkkey & "'"

            ' Twelve zeros fill j0011 through j0092 and sel in list order, so every figure in the
            ' new row starts at zero.
            wkstr &= ",0"
            wkstr &= ",0"
            wkstr &= ",0"
            wkstr &= ",0"
            wkstr &= ",0"
            wkstr &= ",0"
            wkstr &= ",0"
            wkstr &= ",0"
            wkstr &= ",0"
            wkstr &= ",0"
            wkstr &= ",0"
            wkstr &= ",0"
            ' cdate is set by the database's now() when the statement runs, not by a time taken on
            ' the client.
            wkstr &= ", now()"

            wkstr &= ");"

            ' The single insert is the only write here; blnReader becomes True only if it
            ' completes, and otherwise the Catch rethrows with the function name prefixed.
            db.ExecuteSql(wkstr)
            blnReader = True

        Catch ex As Exception

            Throw New Exception("JK41B公集1 " & ex.Message, ex)

        End Try

        Return blnReader
    End Function

End Class
