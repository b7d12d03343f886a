' Adds up the monthly statistics of every insurer that maps to one target insurer code and writes
' the totals onto that code's own row, month by month. It first calls cm.Data_Insert once for each
' month from gskbn1 to gskbn2, passing the shared year, prefecture number, gikbn1 and gdiv values.
' It then runs one grouped SELECT over GETUC0 that sums the G0C columns for that year, prefecture
' and month range. Only rows whose 保険者マスタ.NEWHCD equals gikbn1 are included. Each result row, one
' per month, drives an UPDATE of the GETUC0 row whose hcd is gikbn1. The SELECT and all UPDATEs
' run inside one transaction on db, which is committed at the end or rolled back on error when
' ConFlg is set.
Option Strict Off
Imports System.Math
Imports System.Data.Odbc
Partial Public Class ClsSummGpig

#Region "Common"
    ''' <summary>
    ''' Gets all its inputs from class-level state: gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gskbn1, gskbn2, gikbn1,
    ''' gdiv, cm, db and ConFlg. These must be set before the call. It returns True after the
    ''' commit. Any failure is rethrown rather than returned, so a caller gets either True or an
    ''' exception, never False.
    ''' </summary>
    Public Function 合_GC合01() As Boolean
        ' Declared outside the Try so that Finally can reach it and dispose it on every exit path.
        Dim rs As OdbcDataReader = Nothing
        ' Starts as False, but it is only read after the commit, where it has just been set to
        ' True.
        Dim rtn As Boolean = False
        ' sWhere holds the filter and grouping for the select, and sSqlT holds the select itself.
        ' sSqlU and sZenU are rebuilt for each result row: one is the UPDATE with its SET list,
        ' the other is the key filter appended to it.
        Dim sWhere, sSqlT, sSqlU, sZenU As String
        '直接下限を使用。
        Dim skbn1 As String = gskbn1
        ' skbn1 is a working copy that the loop below moves forward. This leaves gskbn1 unchanged
        ' for the tuki BETWEEN clause further down.
        Dim skbn2 As String = gskbn2
        ' 決算年月の調整
        Do
            ' Called once per month of the range, always with the same table name, year,
            ' prefecture, gikbn1 and gdiv; only the month argument changes. Because this is a
            ' Do...Loop Until, the body runs at least once, even when the start month is already
            ' past the end month. These calls are made before db.BeginTransaction.
            cm.Data_Insert("GETUC0", gﾈﾝﾄﾞ, skbn1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, gikbn1.ToString, gdiv.ToString)
            ' DateAdd reads skbn1 as a date and adds one month. The resulting Date is turned back
            ' into text on assignment, which Option Strict Off allows, so the Loop Until test
            ' compares two strings. Example: for a range of three months the body runs for the
            ' first, second and third month; the text of the fourth month then compares greater
            ' than skbn2 and the loop ends.
            skbn1 = DateAdd("m", 1, skbn1)
        Loop Until (skbn1 > skbn2)

        ' Builds the filter by concatenating values straight into the SQL text. nendo is quoted as
        ' a string and tcd is left unquoted as a number, and the UPDATE key filter below follows
        ' the same convention.
        sWhere = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' データを持っているのは、月統計からのみである。

        sWhere &= " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        '' 県の場合保険者全てであるため、県のみとの対象を取るものとする。
        sWhere &= " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        ' Grouping on nendo, tuki and tcd, but not hcd, merges every insurer row that passed the
        ' NEWHCD test into one row per month, so their columns are added together. The trailing
        ' semicolon closes the statement, so nothing may be appended after sWhere.
        sWhere &= " group by nendo, tuki, tcd;"

        '======================================================================================================
        '1.キー情報
        sSqlT = "select "
        ' The three key columns come back with each group. The loop reads them to address the row
        ' that receives the totals.
        sSqlT = sSqlT & " NENDO"
        sSqlT = sSqlT & ",TUKI"
        sSqlT = sSqlT & ",TCD"

        '2.月統計(tb1)
        sSqlT = sSqlT & ",sum(G0C001) as tb1_G0C001"
        ' Each sum is aliased as tb1_ plus its column name, and the update loop reads exactly
        ' these aliases. A column added to the SET list below must also be summed here, or the rs
        ' lookup for it fails. A column added only here is selected but never written.
        sSqlT = sSqlT & ",sum(G0C002) as tb1_G0C002"
        sSqlT = sSqlT & ",sum(G0C003) as tb1_G0C003"
        sSqlT = sSqlT & ",sum(G0C004) as tb1_G0C004"
        sSqlT = sSqlT & ",sum(G0C005) as tb1_G0C005"
        sSqlT = sSqlT & ",sum(G0C006) as tb1_G0C006"
        sSqlT = sSqlT & ",sum(G0C007) as tb1_G0C007"
        sSqlT = sSqlT & ",sum(G0C008) as tb1_G0C008"
        sSqlT = sSqlT & ",sum(G0C009) as tb1_G0C009"
        sSqlT = sSqlT & ",sum(G0C010) as tb1_G0C010"
        sSqlT = sSqlT & ",sum(G0C011) as tb1_G0C011"
        sSqlT = sSqlT & ",sum(G0C012) as tb1_G0C012"
        sSqlT = sSqlT & ",sum(G0C013) as tb1_G0C013"
        sSqlT = sSqlT & ",sum(G0C014) as tb1_G0C014"
        sSqlT = sSqlT & ",sum(G0C015) as tb1_G0C015"
        sSqlT = sSqlT & ",sum(G0C016) as tb1_G0C016"
        sSqlT = sSqlT & ",sum(G0C017) as tb1_G0C017"
        sSqlT = sSqlT & ",sum(G0C018) as tb1_G0C018"
        sSqlT = sSqlT & ",sum(G0C019) as tb1_G0C019"
        sSqlT = sSqlT & ",sum(G0C020) as tb1_G0C020"
        sSqlT = sSqlT & ",sum(G0C021) as tb1_G0C021"
        sSqlT = sSqlT & ",sum(G0C022) as tb1_G0C022"
        sSqlT = sSqlT & ",sum(G0C023) as tb1_G0C023"
        sSqlT = sSqlT & ",sum(G0C024) as tb1_G0C024"
        sSqlT = sSqlT & ",sum(G0C025) as tb1_G0C025"
        sSqlT = sSqlT & ",sum(G0C026) as tb1_G0C026"
        sSqlT = sSqlT & ",sum(G0C027) as tb1_G0C027"
        sSqlT = sSqlT & ",sum(G0C028) as tb1_G0C028"
        sSqlT = sSqlT & ",sum(G0C029) as tb1_G0C029"
        sSqlT = sSqlT & ",sum(G0C030) as tb1_G0C030"
        sSqlT = sSqlT & ",sum(G0C031) as tb1_G0C031"
        sSqlT = sSqlT & ",sum(G0C032) as tb1_G0C032"
        sSqlT = sSqlT & ",sum(G0C033) as tb1_G0C033"
        sSqlT = sSqlT & ",sum(G0C034) as tb1_G0C034"
        sSqlT = sSqlT & ",sum(G0C035) as tb1_G0C035"
        sSqlT = sSqlT & ",sum(G0C036) as tb1_G0C036"
        sSqlT = sSqlT & ",sum(G0C037) as tb1_G0C037"
        sSqlT = sSqlT & ",sum(G0C038) as tb1_G0C038"
        sSqlT = sSqlT & ",sum(G0C039) as tb1_G0C039"
        sSqlT = sSqlT & ",sum(G0C040) as tb1_G0C040"
        sSqlT = sSqlT & ",sum(G0C041) as tb1_G0C041"
        sSqlT = sSqlT & ",sum(G0C042) as tb1_G0C042"
        sSqlT = sSqlT & ",sum(G0C043) as tb1_G0C043"
        sSqlT = sSqlT & ",sum(G0C044) as tb1_G0C044"
        sSqlT = sSqlT & ",sum(G0C045) as tb1_G0C045"
        sSqlT = sSqlT & ",sum(G0C046) as tb1_G0C046"
        sSqlT = sSqlT & ",sum(G0C047) as tb1_G0C047"
        sSqlT = sSqlT & ",sum(G0C048) as tb1_G0C048"
        sSqlT = sSqlT & ",sum(G0C049) as tb1_G0C049"
        sSqlT = sSqlT & ",sum(G0C050) as tb1_G0C050"
        sSqlT = sSqlT & ",sum(G0C051) as tb1_G0C051"
        sSqlT = sSqlT & ",sum(G0C052) as tb1_G0C052"
        sSqlT = sSqlT & ",sum(G0C053) as tb1_G0C053"
        sSqlT = sSqlT & ",sum(G0C054) as tb1_G0C054"
        sSqlT = sSqlT & ",sum(G0C055) as tb1_G0C055"
        sSqlT = sSqlT & ",sum(G0C056) as tb1_G0C056"
        sSqlT = sSqlT & ",sum(G0C057) as tb1_G0C057"
        sSqlT = sSqlT & ",sum(G0C058) as tb1_G0C058"
        sSqlT = sSqlT & ",sum(G0C059) as tb1_G0C059"
        sSqlT = sSqlT & ",sum(G0C060) as tb1_G0C060"
        sSqlT = sSqlT & ",sum(G0C061) as tb1_G0C061"
        sSqlT = sSqlT & ",sum(G0C062) as tb1_G0C062"
        sSqlT = sSqlT & ",sum(G0C063) as tb1_G0C063"
        sSqlT = sSqlT & ",sum(G0C064) as tb1_G0C064"
        ' The numbering has gaps: 065, 067, 070 and 072 here, and later 178 to 180 and 187 to 347.
        ' Those columns are neither summed nor overwritten, so the target row keeps whatever
        ' values it already holds in them.
        sSqlT = sSqlT & ",sum(G0C066) as tb1_G0C066"
        sSqlT = sSqlT & ",sum(G0C068) as tb1_G0C068"
        sSqlT = sSqlT & ",sum(G0C069) as tb1_G0C069"
        sSqlT = sSqlT & ",sum(G0C071) as tb1_G0C071"
        sSqlT = sSqlT & ",sum(G0C073) as tb1_G0C073"
        sSqlT = sSqlT & ",sum(G0C074) as tb1_G0C074"
        sSqlT = sSqlT & ",sum(G0C075) as tb1_G0C075"
        sSqlT = sSqlT & ",sum(G0C076) as tb1_G0C076"
        sSqlT = sSqlT & ",sum(G0C077) as tb1_G0C077"
        sSqlT = sSqlT & ",sum(G0C078) as tb1_G0C078"
        sSqlT = sSqlT & ",sum(G0C079) as tb1_G0C079"
        sSqlT = sSqlT & ",sum(G0C080) as tb1_G0C080"
        sSqlT = sSqlT & ",sum(G0C081) as tb1_G0C081"
        sSqlT = sSqlT & ",sum(G0C082) as tb1_G0C082"
        sSqlT = sSqlT & ",sum(G0C083) as tb1_G0C083"
        sSqlT = sSqlT & ",sum(G0C084) as tb1_G0C084"
        sSqlT = sSqlT & ",sum(G0C085) as tb1_G0C085"
        sSqlT = sSqlT & ",sum(G0C086) as tb1_G0C086"
        sSqlT = sSqlT & ",sum(G0C087) as tb1_G0C087"
        sSqlT = sSqlT & ",sum(G0C088) as tb1_G0C088"
        sSqlT = sSqlT & ",sum(G0C089) as tb1_G0C089"
        sSqlT = sSqlT & ",sum(G0C090) as tb1_G0C090"
        sSqlT = sSqlT & ",sum(G0C091) as tb1_G0C091"
        sSqlT = sSqlT & ",sum(G0C092) as tb1_G0C092"
        sSqlT = sSqlT & ",sum(G0C093) as tb1_G0C093"
        sSqlT = sSqlT & ",sum(G0C094) as tb1_G0C094"
        sSqlT = sSqlT & ",sum(G0C095) as tb1_G0C095"
        sSqlT = sSqlT & ",sum(G0C096) as tb1_G0C096"
        sSqlT = sSqlT & ",sum(G0C097) as tb1_G0C097"
        sSqlT = sSqlT & ",sum(G0C098) as tb1_G0C098"
        sSqlT = sSqlT & ",sum(G0C099) as tb1_G0C099"
        sSqlT = sSqlT & ",sum(G0C100) as tb1_G0C100"
        sSqlT = sSqlT & ",sum(G0C101) as tb1_G0C101"
        sSqlT = sSqlT & ",sum(G0C102) as tb1_G0C102"
        sSqlT = sSqlT & ",sum(G0C103) as tb1_G0C103"
        sSqlT = sSqlT & ",sum(G0C104) as tb1_G0C104"
        sSqlT = sSqlT & ",sum(G0C105) as tb1_G0C105"
        sSqlT = sSqlT & ",sum(G0C106) as tb1_G0C106"
        sSqlT = sSqlT & ",sum(G0C107) as tb1_G0C107"
        sSqlT = sSqlT & ",sum(G0C108) as tb1_G0C108"
        sSqlT = sSqlT & ",sum(G0C109) as tb1_G0C109"
        sSqlT = sSqlT & ",sum(G0C110) as tb1_G0C110"
        sSqlT = sSqlT & ",sum(G0C111) as tb1_G0C111"
        sSqlT = sSqlT & ",sum(G0C112) as tb1_G0C112"
        sSqlT = sSqlT & ",sum(G0C113) as tb1_G0C113"
        sSqlT = sSqlT & ",sum(G0C114) as tb1_G0C114"
        sSqlT = sSqlT & ",sum(G0C115) as tb1_G0C115"
        sSqlT = sSqlT & ",sum(G0C116) as tb1_G0C116"
        sSqlT = sSqlT & ",sum(G0C117) as tb1_G0C117"
        sSqlT = sSqlT & ",sum(G0C118) as tb1_G0C118"
        sSqlT = sSqlT & ",sum(G0C119) as tb1_G0C119"
        sSqlT = sSqlT & ",sum(G0C120) as tb1_G0C120"
        sSqlT = sSqlT & ",sum(G0C121) as tb1_G0C121"
        sSqlT = sSqlT & ",sum(G0C122) as tb1_G0C122"
        sSqlT = sSqlT & ",sum(G0C123) as tb1_G0C123"
        sSqlT = sSqlT & ",sum(G0C124) as tb1_G0C124"
        sSqlT = sSqlT & ",sum(G0C125) as tb1_G0C125"
        sSqlT = sSqlT & ",sum(G0C126) as tb1_G0C126"
        sSqlT = sSqlT & ",sum(G0C127) as tb1_G0C127"
        sSqlT = sSqlT & ",sum(G0C128) as tb1_G0C128"
        sSqlT = sSqlT & ",sum(G0C129) as tb1_G0C129"
        sSqlT = sSqlT & ",sum(G0C130) as tb1_G0C130"
        sSqlT = sSqlT & ",sum(G0C131) as tb1_G0C131"
        sSqlT = sSqlT & ",sum(G0C132) as tb1_G0C132"
        sSqlT = sSqlT & ",sum(G0C133) as tb1_G0C133"
        sSqlT = sSqlT & ",sum(G0C134) as tb1_G0C134"
        sSqlT = sSqlT & ",sum(G0C135) as tb1_G0C135"
        sSqlT = sSqlT & ",sum(G0C136) as tb1_G0C136"
        sSqlT = sSqlT & ",sum(G0C137) as tb1_G0C137"
        sSqlT = sSqlT & ",sum(G0C138) as tb1_G0C138"
        sSqlT = sSqlT & ",sum(G0C139) as tb1_G0C139"
        sSqlT = sSqlT & ",sum(G0C140) as tb1_G0C140"
        sSqlT = sSqlT & ",sum(G0C141) as tb1_G0C141"
        sSqlT = sSqlT & ",sum(G0C142) as tb1_G0C142"
        sSqlT = sSqlT & ",sum(G0C143) as tb1_G0C143"
        sSqlT = sSqlT & ",sum(G0C144) as tb1_G0C144"
        sSqlT = sSqlT & ",sum(G0C145) as tb1_G0C145"
        sSqlT = sSqlT & ",sum(G0C146) as tb1_G0C146"
        sSqlT = sSqlT & ",sum(G0C147) as tb1_G0C147"
        sSqlT = sSqlT & ",sum(G0C148) as tb1_G0C148"
        sSqlT = sSqlT & ",sum(G0C149) as tb1_G0C149"
        sSqlT = sSqlT & ",sum(G0C150) as tb1_G0C150"
        sSqlT = sSqlT & ",sum(G0C151) as tb1_G0C151"
        sSqlT = sSqlT & ",sum(G0C152) as tb1_G0C152"
        sSqlT = sSqlT & ",sum(G0C153) as tb1_G0C153"
        sSqlT = sSqlT & ",sum(G0C154) as tb1_G0C154"
        sSqlT = sSqlT & ",sum(G0C155) as tb1_G0C155"
        sSqlT = sSqlT & ",sum(G0C156) as tb1_G0C156"
        sSqlT = sSqlT & ",sum(G0C157) as tb1_G0C157"
        sSqlT = sSqlT & ",sum(G0C158) as tb1_G0C158"
        sSqlT = sSqlT & ",sum(G0C159) as tb1_G0C159"
        sSqlT = sSqlT & ",sum(G0C160) as tb1_G0C160"
        sSqlT = sSqlT & ",sum(G0C161) as tb1_G0C161"
        sSqlT = sSqlT & ",sum(G0C162) as tb1_G0C162"
        sSqlT = sSqlT & ",sum(G0C163) as tb1_G0C163"
        sSqlT = sSqlT & ",sum(G0C164) as tb1_G0C164"
        sSqlT = sSqlT & ",sum(G0C165) as tb1_G0C165"
        sSqlT = sSqlT & ",sum(G0C166) as tb1_G0C166"
        sSqlT = sSqlT & ",sum(G0C167) as tb1_G0C167"
        sSqlT = sSqlT & ",sum(G0C168) as tb1_G0C168"
        sSqlT = sSqlT & ",sum(G0C169) as tb1_G0C169"
        sSqlT = sSqlT & ",sum(G0C170) as tb1_G0C170"
        sSqlT = sSqlT & ",sum(G0C171) as tb1_G0C171"
        sSqlT = sSqlT & ",sum(G0C172) as tb1_G0C172"
        sSqlT = sSqlT & ",sum(G0C173) as tb1_G0C173"
        sSqlT = sSqlT & ",sum(G0C174) as tb1_G0C174"
        sSqlT = sSqlT & ",sum(G0C175) as tb1_G0C175"
        sSqlT = sSqlT & ",sum(G0C176) as tb1_G0C176"
        sSqlT = sSqlT & ",sum(G0C177) as tb1_G0C177"
        sSqlT = sSqlT & ",sum(G0C181) as tb1_G0C181"
        sSqlT = sSqlT & ",sum(G0C182) as tb1_G0C182"
        sSqlT = sSqlT & ",sum(G0C183) as tb1_G0C183"
        sSqlT = sSqlT & ",sum(G0C184) as tb1_G0C184"
        sSqlT = sSqlT & ",sum(G0C185) as tb1_G0C185"
        sSqlT = sSqlT & ",sum(G0C186) as tb1_G0C186"
        ' Block that jumps straight from 186 to 348; it is summed and written back like the block
        ' before it.
        sSqlT = sSqlT & ",sum(G0C348) as tb1_G0C348"
        sSqlT = sSqlT & ",sum(G0C349) as tb1_G0C349"
        sSqlT = sSqlT & ",sum(G0C350) as tb1_G0C350"
        sSqlT = sSqlT & ",sum(G0C351) as tb1_G0C351"
        sSqlT = sSqlT & ",sum(G0C352) as tb1_G0C352"
        sSqlT = sSqlT & ",sum(G0C353) as tb1_G0C353"
        sSqlT = sSqlT & ",sum(G0C354) as tb1_G0C354"
        sSqlT = sSqlT & ",sum(G0C355) as tb1_G0C355"
        sSqlT = sSqlT & ",sum(G0C356) as tb1_G0C356"
        sSqlT = sSqlT & ",sum(G0C357) as tb1_G0C357"
        sSqlT = sSqlT & ",sum(G0C358) as tb1_G0C358"
        sSqlT = sSqlT & ",sum(G0C359) as tb1_G0C359"
        sSqlT = sSqlT & ",sum(G0C360) as tb1_G0C360"
        sSqlT = sSqlT & ",sum(G0C361) as tb1_G0C361"
        sSqlT = sSqlT & ",sum(G0C362) as tb1_G0C362"
        sSqlT = sSqlT & ",sum(G0C363) as tb1_G0C363"
        sSqlT = sSqlT & ",sum(G0C364) as tb1_G0C364"
        sSqlT = sSqlT & ",sum(G0C365) as tb1_G0C365"
        sSqlT = sSqlT & ",sum(G0C366) as tb1_G0C366"
        sSqlT = sSqlT & ",sum(G0C367) as tb1_G0C367"
        sSqlT = sSqlT & ",sum(G0C368) as tb1_G0C368"
        sSqlT = sSqlT & ",sum(G0C369) as tb1_G0C369"
        sSqlT = sSqlT & ",sum(G0C370) as tb1_G0C370"
        sSqlT = sSqlT & ",sum(G0C371) as tb1_G0C371"
        ' The source of the sums is GETUC0, the same table the UPDATEs write into.
        sSqlT = sSqlT & " from GETUC0 as tb1"

        ' Appends the year, prefecture and month filter, the correlated insurer-master lookup and
        ' the GROUP BY, which completes the statement.
        sSqlT = sSqlT & sWhere

        ' Everything from here on runs under the db transaction; the monthly inserts above are not
        ' inside this Try.
        Try
            ' The transaction is opened before the select. The reader stays open while the UPDATEs
            ' in the loop run through the same db object.
            db.BeginTransaction()
            '■データ情報の取得(SELECT)
            rs = db.ExecuteSql2(sSqlT, -1)

            ' If no row matches, nothing is updated, but the transaction is still committed and
            ' True is returned.
            If rs.HasRows Then
                ' Each iteration handles one month group and performs exactly one UPDATE.
                While rs.Read
                    ' The key values come from the current group row, and nendo and tuki are
                    ' quoted as text. Example: a group for one month of the year produces a filter
                    ' on that year, that month and the prefecture number.
                    sZenU = " where nendo = '" & rs("nendo") & "'" & " and tuki =  " & "'" & rs("tuki") & "'"
                    ' hcd is fixed to gikbn1, so each month's totals land on that one insurer row
                    ' and not on the source rows that were summed.
                    sZenU &= " and tcd = " & rs("tcd") & " and hcd = " & gikbn1.ToString
                    ' The SET list is started fresh for every group row, so nothing from the
                    ' previous month carries over.
                    sSqlU = "update GETUC0 set "
                    ' Each value is concatenated in whatever form the reader returns it, so the
                    ' text of that sum becomes the SQL literal assigned to the column of the same
                    ' name.
                    sSqlU = sSqlU & " G0C001 = " & rs("tb1_G0C001")
                    sSqlU = sSqlU & ",G0C002 = " & rs("tb1_G0C002")
                    sSqlU = sSqlU & ",G0C003 = " & rs("tb1_G0C003")
                    sSqlU = sSqlU & ",G0C004 = " & rs("tb1_G0C004")
                    sSqlU = sSqlU & ",G0C005 = " & rs("tb1_G0C005")
                    sSqlU = sSqlU & ",G0C006 = " & rs("tb1_G0C006")
                    sSqlU = sSqlU & ",G0C007 = " & rs("tb1_G0C007")
                    sSqlU = sSqlU & ",G0C008 = " & rs("tb1_G0C008")
                    sSqlU = sSqlU & ",G0C009 = " & rs("tb1_G0C009")
                    sSqlU = sSqlU & ",G0C010 = " & rs("tb1_G0C010")
                    sSqlU = sSqlU & ",G0C011 = " & rs("tb1_G0C011")
                    sSqlU = sSqlU & ",G0C012 = " & rs("tb1_G0C012")
                    sSqlU = sSqlU & ",G0C013 = " & rs("tb1_G0C013")
                    sSqlU = sSqlU & ",G0C014 = " & rs("tb1_G0C014")
                    sSqlU = sSqlU & ",G0C015 = " & rs("tb1_G0C015")
                    sSqlU = sSqlU & ",G0C016 = " & rs("tb1_G0C016")
                    sSqlU = sSqlU & ",G0C017 = " & rs("tb1_G0C017")
                    sSqlU = sSqlU & ",G0C018 = " & rs("tb1_G0C018")
                    sSqlU = sSqlU & ",G0C019 = " & rs("tb1_G0C019")
                    sSqlU = sSqlU & ",G0C020 = " & rs("tb1_G0C020")
                    sSqlU = sSqlU & ",G0C021 = " & rs("tb1_G0C021")
                    sSqlU = sSqlU & ",G0C022 = " & rs("tb1_G0C022")
                    sSqlU = sSqlU & ",G0C023 = " & rs("tb1_G0C023")
                    sSqlU = sSqlU & ",G0C024 = " & rs("tb1_G0C024")
                    sSqlU = sSqlU & ",G0C025 = " & rs("tb1_G0C025")
                    sSqlU = sSqlU & ",G0C026 = " & rs("tb1_G0C026")
                    sSqlU = sSqlU & ",G0C027 = " & rs("tb1_G0C027")
                    sSqlU = sSqlU & ",G0C028 = " & rs("tb1_G0C028")
                    sSqlU = sSqlU & ",G0C029 = " & rs("tb1_G0C029")
                    sSqlU = sSqlU & ",G0C030 = " & rs("tb1_G0C030")
                    sSqlU = sSqlU & ",G0C031 = " & rs("tb1_G0C031")
                    sSqlU = sSqlU & ",G0C032 = " & rs("tb1_G0C032")
                    sSqlU = sSqlU & ",G0C033 = " & rs("tb1_G0C033")
                    sSqlU = sSqlU & ",G0C034 = " & rs("tb1_G0C034")
                    sSqlU = sSqlU & ",G0C035 = " & rs("tb1_G0C035")
                    sSqlU = sSqlU & ",G0C036 = " & rs("tb1_G0C036")
                    sSqlU = sSqlU & ",G0C037 = " & rs("tb1_G0C037")
                    sSqlU = sSqlU & ",G0C038 = " & rs("tb1_G0C038")
                    sSqlU = sSqlU & ",G0C039 = " & rs("tb1_G0C039")
                    sSqlU = sSqlU & ",G0C040 = " & rs("tb1_G0C040")
                    sSqlU = sSqlU & ",G0C041 = " & rs("tb1_G0C041")
                    sSqlU = sSqlU & ",G0C042 = " & rs("tb1_G0C042")
                    sSqlU = sSqlU & ",G0C043 = " & rs("tb1_G0C043")
                    sSqlU = sSqlU & ",G0C044 = " & rs("tb1_G0C044")
                    sSqlU = sSqlU & ",G0C045 = " & rs("tb1_G0C045")
                    sSqlU = sSqlU & ",G0C046 = " & rs("tb1_G0C046")
                    sSqlU = sSqlU & ",G0C047 = " & rs("tb1_G0C047")
                    sSqlU = sSqlU & ",G0C048 = " & rs("tb1_G0C048")
                    sSqlU = sSqlU & ",G0C049 = " & rs("tb1_G0C049")
                    sSqlU = sSqlU & ",G0C050 = " & rs("tb1_G0C050")
                    sSqlU = sSqlU & ",G0C051 = " & rs("tb1_G0C051")
                    sSqlU = sSqlU & ",G0C052 = " & rs("tb1_G0C052")
                    sSqlU = sSqlU & ",G0C053 = " & rs("tb1_G0C053")
                    sSqlU = sSqlU & ",G0C054 = " & rs("tb1_G0C054")
                    sSqlU = sSqlU & ",G0C055 = " & rs("tb1_G0C055")
                    sSqlU = sSqlU & ",G0C056 = " & rs("tb1_G0C056")
                    sSqlU = sSqlU & ",G0C057 = " & rs("tb1_G0C057")
                    sSqlU = sSqlU & ",G0C058 = " & rs("tb1_G0C058")
                    sSqlU = sSqlU & ",G0C059 = " & rs("tb1_G0C059")
                    sSqlU = sSqlU & ",G0C060 = " & rs("tb1_G0C060")
                    sSqlU = sSqlU & ",G0C061 = " & rs("tb1_G0C061")
                    sSqlU = sSqlU & ",G0C062 = " & rs("tb1_G0C062")
                    sSqlU = sSqlU & ",G0C063 = " & rs("tb1_G0C063")
                    sSqlU = sSqlU & ",G0C064 = " & rs("tb1_G0C064")
                    ' The SET list follows the same gaps as the select list, so the skipped
                    ' columns are left as they are.
                    sSqlU = sSqlU & ",G0C066 = " & rs("tb1_G0C066")
                    sSqlU = sSqlU & ",G0C068 = " & rs("tb1_G0C068")
                    sSqlU = sSqlU & ",G0C069 = " & rs("tb1_G0C069")
                    sSqlU = sSqlU & ",G0C071 = " & rs("tb1_G0C071")
                    sSqlU = sSqlU & ",G0C073 = " & rs("tb1_G0C073")
                    sSqlU = sSqlU & ",G0C074 = " & rs("tb1_G0C074")
                    sSqlU = sSqlU & ",G0C075 = " & rs("tb1_G0C075")
                    sSqlU = sSqlU & ",G0C076 = " & rs("tb1_G0C076")
                    sSqlU = sSqlU & ",G0C077 = " & rs("tb1_G0C077")
                    sSqlU = sSqlU & ",G0C078 = " & rs("tb1_G0C078")
                    sSqlU = sSqlU & ",G0C079 = " & rs("tb1_G0C079")
                    sSqlU = sSqlU & ",G0C080 = " & rs("tb1_G0C080")
                    sSqlU = sSqlU & ",G0C081 = " & rs("tb1_G0C081")
                    sSqlU = sSqlU & ",G0C082 = " & rs("tb1_G0C082")
                    sSqlU = sSqlU & ",G0C083 = " & rs("tb1_G0C083")
                    sSqlU = sSqlU & ",G0C084 = " & rs("tb1_G0C084")
                    sSqlU = sSqlU & ",G0C085 = " & rs("tb1_G0C085")
                    sSqlU = sSqlU & ",G0C086 = " & rs("tb1_G0C086")
                    sSqlU = sSqlU & ",G0C087 = " & rs("tb1_G0C087")
                    sSqlU = sSqlU & ",G0C088 = " & rs("tb1_G0C088")
                    sSqlU = sSqlU & ",G0C089 = " & rs("tb1_G0C089")
                    sSqlU = sSqlU & ",G0C090 = " & rs("tb1_G0C090")
                    sSqlU = sSqlU & ",G0C091 = " & rs("tb1_G0C091")
                    sSqlU = sSqlU & ",G0C092 = " & rs("tb1_G0C092")
                    sSqlU = sSqlU & ",G0C093 = " & rs("tb1_G0C093")
                    sSqlU = sSqlU & ",G0C094 = " & rs("tb1_G0C094")
                    sSqlU = sSqlU & ",G0C095 = " & rs("tb1_G0C095")
                    sSqlU = sSqlU & ",G0C096 = " & rs("tb1_G0C096")
                    sSqlU = sSqlU & ",G0C097 = " & rs("tb1_G0C097")
                    sSqlU = sSqlU & ",G0C098 = " & rs("tb1_G0C098")
                    sSqlU = sSqlU & ",G0C099 = " & rs("tb1_G0C099")
                    sSqlU = sSqlU & ",G0C100 = " & rs("tb1_G0C100")
                    sSqlU = sSqlU & ",G0C101 = " & rs("tb1_G0C101")
                    sSqlU = sSqlU & ",G0C102 = " & rs("tb1_G0C102")
                    sSqlU = sSqlU & ",G0C103 = " & rs("tb1_G0C103")
                    sSqlU = sSqlU & ",G0C104 = " & rs("tb1_G0C104")
                    sSqlU = sSqlU & ",G0C105 = " & rs("tb1_G0C105")
                    sSqlU = sSqlU & ",G0C106 = " & rs("tb1_G0C106")
                    sSqlU = sSqlU & ",G0C107 = " & rs("tb1_G0C107")
                    sSqlU = sSqlU & ",G0C108 = " & rs("tb1_G0C108")
                    sSqlU = sSqlU & ",G0C109 = " & rs("tb1_G0C109")
                    sSqlU = sSqlU & ",G0C110 = " & rs("tb1_G0C110")
                    sSqlU = sSqlU & ",G0C111 = " & rs("tb1_G0C111")
                    sSqlU = sSqlU & ",G0C112 = " & rs("tb1_G0C112")
                    sSqlU = sSqlU & ",G0C113 = " & rs("tb1_G0C113")
                    sSqlU = sSqlU & ",G0C114 = " & rs("tb1_G0C114")
                    sSqlU = sSqlU & ",G0C115 = " & rs("tb1_G0C115")
                    sSqlU = sSqlU & ",G0C116 = " & rs("tb1_G0C116")
                    sSqlU = sSqlU & ",G0C117 = " & rs("tb1_G0C117")
                    sSqlU = sSqlU & ",G0C118 = " & rs("tb1_G0C118")
                    sSqlU = sSqlU & ",G0C119 = " & rs("tb1_G0C119")
                    sSqlU = sSqlU & ",G0C120 = " & rs("tb1_G0C120")
                    sSqlU = sSqlU & ",G0C121 = " & rs("tb1_G0C121")
                    sSqlU = sSqlU & ",G0C122 = " & rs("tb1_G0C122")
                    sSqlU = sSqlU & ",G0C123 = " & rs("tb1_G0C123")
                    sSqlU = sSqlU & ",G0C124 = " & rs("tb1_G0C124")
                    sSqlU = sSqlU & ",G0C125 = " & rs("tb1_G0C125")
                    sSqlU = sSqlU & ",G0C126 = " & rs("tb1_G0C126")
                    sSqlU = sSqlU & ",G0C127 = " & rs("tb1_G0C127")
                    sSqlU = sSqlU & ",G0C128 = " & rs("tb1_G0C128")
                    sSqlU = sSqlU & ",G0C129 = " & rs("tb1_G0C129")
                    sSqlU = sSqlU & ",G0C130 = " & rs("tb1_G0C130")
                    sSqlU = sSqlU & ",G0C131 = " & rs("tb1_G0C131")
                    sSqlU = sSqlU & ",G0C132 = " & rs("tb1_G0C132")
                    sSqlU = sSqlU & ",G0C133 = " & rs("tb1_G0C133")
                    sSqlU = sSqlU & ",G0C134 = " & rs("tb1_G0C134")
                    sSqlU = sSqlU & ",G0C135 = " & rs("tb1_G0C135")
                    sSqlU = sSqlU & ",G0C136 = " & rs("tb1_G0C136")
                    sSqlU = sSqlU & ",G0C137 = " & rs("tb1_G0C137")
                    sSqlU = sSqlU & ",G0C138 = " & rs("tb1_G0C138")
                    sSqlU = sSqlU & ",G0C139 = " & rs("tb1_G0C139")
                    sSqlU = sSqlU & ",G0C140 = " & rs("tb1_G0C140")
                    sSqlU = sSqlU & ",G0C141 = " & rs("tb1_G0C141")
                    sSqlU = sSqlU & ",G0C142 = " & rs("tb1_G0C142")
                    sSqlU = sSqlU & ",G0C143 = " & rs("tb1_G0C143")
                    sSqlU = sSqlU & ",G0C144 = " & rs("tb1_G0C144")
                    sSqlU = sSqlU & ",G0C145 = " & rs("tb1_G0C145")
                    sSqlU = sSqlU & ",G0C146 = " & rs("tb1_G0C146")
                    sSqlU = sSqlU & ",G0C147 = " & rs("tb1_G0C147")
                    sSqlU = sSqlU & ",G0C148 = " & rs("tb1_G0C148")
                    sSqlU = sSqlU & ",G0C149 = " & rs("tb1_G0C149")
                    sSqlU = sSqlU & ",G0C150 = " & rs("tb1_G0C150")
                    sSqlU = sSqlU & ",G0C151 = " & rs("tb1_G0C151")
                    sSqlU = sSqlU & ",G0C152 = " & rs("tb1_G0C152")
                    sSqlU = sSqlU & ",G0C153 = " & rs("tb1_G0C153")
                    sSqlU = sSqlU & ",G0C154 = " & rs("tb1_G0C154")
                    sSqlU = sSqlU & ",G0C155 = " & rs("tb1_G0C155")
                    sSqlU = sSqlU & ",G0C156 = " & rs("tb1_G0C156")
                    sSqlU = sSqlU & ",G0C157 = " & rs("tb1_G0C157")
                    sSqlU = sSqlU & ",G0C158 = " & rs("tb1_G0C158")
                    sSqlU = sSqlU & ",G0C159 = " & rs("tb1_G0C159")
                    sSqlU = sSqlU & ",G0C160 = " & rs("tb1_G0C160")
                    sSqlU = sSqlU & ",G0C161 = " & rs("tb1_G0C161")
                    sSqlU = sSqlU & ",G0C162 = " & rs("tb1_G0C162")
                    sSqlU = sSqlU & ",G0C163 = " & rs("tb1_G0C163")
                    sSqlU = sSqlU & ",G0C164 = " & rs("tb1_G0C164")
                    sSqlU = sSqlU & ",G0C165 = " & rs("tb1_G0C165")
                    sSqlU = sSqlU & ",G0C166 = " & rs("tb1_G0C166")
                    sSqlU = sSqlU & ",G0C167 = " & rs("tb1_G0C167")
                    sSqlU = sSqlU & ",G0C168 = " & rs("tb1_G0C168")
                    sSqlU = sSqlU & ",G0C169 = " & rs("tb1_G0C169")
                    sSqlU = sSqlU & ",G0C170 = " & rs("tb1_G0C170")
                    sSqlU = sSqlU & ",G0C171 = " & rs("tb1_G0C171")
                    sSqlU = sSqlU & ",G0C172 = " & rs("tb1_G0C172")
                    sSqlU = sSqlU & ",G0C173 = " & rs("tb1_G0C173")
                    sSqlU = sSqlU & ",G0C174 = " & rs("tb1_G0C174")
                    sSqlU = sSqlU & ",G0C175 = " & rs("tb1_G0C175")
                    sSqlU = sSqlU & ",G0C176 = " & rs("tb1_G0C176")
                    sSqlU = sSqlU & ",G0C177 = " & rs("tb1_G0C177")
                    sSqlU = sSqlU & ",G0C181 = " & rs("tb1_G0C181")
                    sSqlU = sSqlU & ",G0C182 = " & rs("tb1_G0C182")
                    sSqlU = sSqlU & ",G0C183 = " & rs("tb1_G0C183")
                    sSqlU = sSqlU & ",G0C184 = " & rs("tb1_G0C184")
                    sSqlU = sSqlU & ",G0C185 = " & rs("tb1_G0C185")
                    sSqlU = sSqlU & ",G0C186 = " & rs("tb1_G0C186")
                    ' Second block after the jump from 186 to 348, matching the aliases selected
                    ' above.
                    sSqlU = sSqlU & ",G0C348 = " & rs("tb1_G0C348")
                    sSqlU = sSqlU & ",G0C349 = " & rs("tb1_G0C349")
                    sSqlU = sSqlU & ",G0C350 = " & rs("tb1_G0C350")
                    sSqlU = sSqlU & ",G0C351 = " & rs("tb1_G0C351")
                    sSqlU = sSqlU & ",G0C352 = " & rs("tb1_G0C352")
                    sSqlU = sSqlU & ",G0C353 = " & rs("tb1_G0C353")
                    sSqlU = sSqlU & ",G0C354 = " & rs("tb1_G0C354")
                    sSqlU = sSqlU & ",G0C355 = " & rs("tb1_G0C355")
                    sSqlU = sSqlU & ",G0C356 = " & rs("tb1_G0C356")
                    sSqlU = sSqlU & ",G0C357 = " & rs("tb1_G0C357")
                    sSqlU = sSqlU & ",G0C358 = " & rs("tb1_G0C358")
                    sSqlU = sSqlU & ",G0C359 = " & rs("tb1_G0C359")
                    sSqlU = sSqlU & ",G0C360 = " & rs("tb1_G0C360")
                    sSqlU = sSqlU & ",G0C361 = " & rs("tb1_G0C361")
                    sSqlU = sSqlU & ",G0C362 = " & rs("tb1_G0C362")
                    sSqlU = sSqlU & ",G0C363 = " & rs("tb1_G0C363")
                    sSqlU = sSqlU & ",G0C364 = " & rs("tb1_G0C364")
                    sSqlU = sSqlU & ",G0C365 = " & rs("tb1_G0C365")
                    sSqlU = sSqlU & ",G0C366 = " & rs("tb1_G0C366")
                    sSqlU = sSqlU & ",G0C367 = " & rs("tb1_G0C367")
                    sSqlU = sSqlU & ",G0C368 = " & rs("tb1_G0C368")
                    sSqlU = sSqlU & ",G0C369 = " & rs("tb1_G0C369")
                    sSqlU = sSqlU & ",G0C370 = " & rs("tb1_G0C370")
                    sSqlU = sSqlU & ",G0C371 = " & rs("tb1_G0C371")
                    ' The key filter goes last, directly after the final SET item, which ends the
                    ' UPDATE statement.
                    sSqlU = sSqlU & sZenU
                    ' Months with no matching source rows produce no group and so no UPDATE. Their
                    ' target rows keep their current values.
                    db.ExecuteSql(sSqlU, -1)
                End While
            End If
            ' Reached only after every UPDATE has succeeded. An exception in the select, the reads
            ' or any update skips the commit.
            db.CommitTransaction()
            ' The only return inside the function, so True always means the whole transaction was
            ' committed.
            rtn = True
            Return rtn

        Catch ex As Exception
            ' The transaction is rolled back only when ConFlg is True. Otherwise the catch goes
            ' straight to rethrowing.
            If ConFlg = True Then
                db.RollbackTransaction()
            End If
            ' Adds the function name in front of the original message and keeps the original
            ' exception as InnerException. This lets callers see which step failed and why.
            Throw New Exception("合_GC合01 " & (ex).Message, ex)
        Finally
            ' Runs after a commit and after a failure alike. rs is Nothing only if the failure
            ' happened before ExecuteSql2 assigned it, for example in BeginTransaction.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
    End Function

#End Region

End Class
