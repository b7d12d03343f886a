' Clears a fixed set of J fields in JISY07012 for the rows picked by year, prefecture code,
' insurer filter, an HCD range of 300 to 887 and DIV. J060122更CL2 runs one SELECT through
' db.ExecuteSql2 and walks the returned OdbcDataReader forward. For each row it builds an UPDATE
' that writes the key columns back unchanged, sets one half of the J columns to empty text and the
' other half to 0, and runs it through db.ExecuteSql. The filter values come from gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as they are at call time, so they must be set before the call,
' and db must be ready to run statements.
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' J060122 更新処理CL2
    ''' </summary>
    Public Function J060122更CL2(ByVal gikbn1 As Integer) As Boolean
        ' rs1 starts as Nothing so the Finally block can tell whether the query ever returned a
        ' reader before it disposes of it.
        Dim rs1 As OdbcDataReader = Nothing
        ' result stays False until the last statement in the Try block runs. The value returned at
        ' the end is True only when the query and all per-row updates have finished.
        Dim result As Boolean = False

        ' Every column gets an alias with the tb1_ prefix, and the loop below reads values by
        ' those alias names. If an alias is renamed here, the matching rs1("...") lookup must
        ' change too, or that lookup fails at run time for the first row and the whole call ends
        ' in the Catch block.
        Dim sql As String = "select "
        ' PKSEQ is the only value the UPDATE uses to address a row, so it must stay in this list
        ' for the where clause built at the end of the loop.
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        ' CHKKEY is selected so the UPDATE can write the same value back. See the note in the loop
        ' about how a NULL here turns into empty text.
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J columns come in groups of seven, with suffixes 01 to 07. The J30 half runs through
        ' 12 groups, here to J364507, which is 84 columns. The J40 half repeats the same 12
        ' groups. The UPDATE below assigns these 168 columns in the same order, so a column added
        ' to or dropped from one list should be matched in the other.
        sql &= ",tb1.J300101 as tb1_J300101"
        sql &= ",tb1.J300102 as tb1_J300102"
        sql &= ",tb1.J300103 as tb1_J300103"
        sql &= ",tb1.J300104 as tb1_J300104"
        sql &= ",tb1.J300105 as tb1_J300105"
        sql &= ",tb1.J300106 as tb1_J300106"
        sql &= ",tb1.J300107 as tb1_J300107"
        sql &= ",tb1.J300201 as tb1_J300201"
        sql &= ",tb1.J300202 as tb1_J300202"
        sql &= ",tb1.J300203 as tb1_J300203"
        sql &= ",tb1.J300204 as tb1_J300204"
        sql &= ",tb1.J300205 as tb1_J300205"
        sql &= ",tb1.J300206 as tb1_J300206"
        sql &= ",tb1.J300207 as tb1_J300207"
        sql &= ",tb1.J300301 as tb1_J300301"
        sql &= ",tb1.J300302 as tb1_J300302"
        sql &= ",tb1.J300303 as tb1_J300303"
        sql &= ",tb1.J300304 as tb1_J300304"
        sql &= ",tb1.J300305 as tb1_J300305"
        sql &= ",tb1.J300306 as tb1_J300306"
        sql &= ",tb1.J300307 as tb1_J300307"
        sql &= ",tb1.J300401 as tb1_J300401"
        sql &= ",tb1.J300402 as tb1_J300402"
        sql &= ",tb1.J300403 as tb1_J300403"
        sql &= ",tb1.J300404 as tb1_J300404"
        sql &= ",tb1.J300405 as tb1_J300405"
        sql &= ",tb1.J300406 as tb1_J300406"
        sql &= ",tb1.J300407 as tb1_J300407"
        ' From J3040 on, the groups switch between the ones the UPDATE fills with empty text and
        ' the ones it sets to 0. The comment inside the loop gives which group gets which.
        sql &= ",tb1.J304001 as tb1_J304001"
        sql &= ",tb1.J304002 as tb1_J304002"
        sql &= ",tb1.J304003 as tb1_J304003"
        sql &= ",tb1.J304004 as tb1_J304004"
        sql &= ",tb1.J304005 as tb1_J304005"
        sql &= ",tb1.J304006 as tb1_J304006"
        sql &= ",tb1.J304007 as tb1_J304007"
        sql &= ",tb1.J304101 as tb1_J304101"
        sql &= ",tb1.J304102 as tb1_J304102"
        sql &= ",tb1.J304103 as tb1_J304103"
        sql &= ",tb1.J304104 as tb1_J304104"
        sql &= ",tb1.J304105 as tb1_J304105"
        sql &= ",tb1.J304106 as tb1_J304106"
        sql &= ",tb1.J304107 as tb1_J304107"
        sql &= ",tb1.J304401 as tb1_J304401"
        sql &= ",tb1.J304402 as tb1_J304402"
        sql &= ",tb1.J304403 as tb1_J304403"
        sql &= ",tb1.J304404 as tb1_J304404"
        sql &= ",tb1.J304405 as tb1_J304405"
        sql &= ",tb1.J304406 as tb1_J304406"
        sql &= ",tb1.J304407 as tb1_J304407"
        sql &= ",tb1.J304501 as tb1_J304501"
        sql &= ",tb1.J304502 as tb1_J304502"
        sql &= ",tb1.J304503 as tb1_J304503"
        sql &= ",tb1.J304504 as tb1_J304504"
        sql &= ",tb1.J304505 as tb1_J304505"
        sql &= ",tb1.J304506 as tb1_J304506"
        sql &= ",tb1.J304507 as tb1_J304507"
        sql &= ",tb1.J334101 as tb1_J334101"
        sql &= ",tb1.J334102 as tb1_J334102"
        sql &= ",tb1.J334103 as tb1_J334103"
        sql &= ",tb1.J334104 as tb1_J334104"
        sql &= ",tb1.J334105 as tb1_J334105"
        sql &= ",tb1.J334106 as tb1_J334106"
        sql &= ",tb1.J334107 as tb1_J334107"
        sql &= ",tb1.J334501 as tb1_J334501"
        sql &= ",tb1.J334502 as tb1_J334502"
        sql &= ",tb1.J334503 as tb1_J334503"
        sql &= ",tb1.J334504 as tb1_J334504"
        sql &= ",tb1.J334505 as tb1_J334505"
        sql &= ",tb1.J334506 as tb1_J334506"
        sql &= ",tb1.J334507 as tb1_J334507"
        sql &= ",tb1.J364101 as tb1_J364101"
        sql &= ",tb1.J364102 as tb1_J364102"
        sql &= ",tb1.J364103 as tb1_J364103"
        sql &= ",tb1.J364104 as tb1_J364104"
        sql &= ",tb1.J364105 as tb1_J364105"
        sql &= ",tb1.J364106 as tb1_J364106"
        sql &= ",tb1.J364107 as tb1_J364107"
        sql &= ",tb1.J364501 as tb1_J364501"
        sql &= ",tb1.J364502 as tb1_J364502"
        sql &= ",tb1.J364503 as tb1_J364503"
        sql &= ",tb1.J364504 as tb1_J364504"
        sql &= ",tb1.J364505 as tb1_J364505"
        sql &= ",tb1.J364506 as tb1_J364506"
        sql &= ",tb1.J364507 as tb1_J364507"
        ' The J40 half starts here and uses the same suffix pattern as the J30 half above it: 4001
        ' to 4004 and 4040, then 4041, 4044, 4045, 4341, 4345, 4641 and 4645.
        sql &= ",tb1.J400101 as tb1_J400101"
        sql &= ",tb1.J400102 as tb1_J400102"
        sql &= ",tb1.J400103 as tb1_J400103"
        sql &= ",tb1.J400104 as tb1_J400104"
        sql &= ",tb1.J400105 as tb1_J400105"
        sql &= ",tb1.J400106 as tb1_J400106"
        sql &= ",tb1.J400107 as tb1_J400107"
        sql &= ",tb1.J400201 as tb1_J400201"
        sql &= ",tb1.J400202 as tb1_J400202"
        sql &= ",tb1.J400203 as tb1_J400203"
        sql &= ",tb1.J400204 as tb1_J400204"
        sql &= ",tb1.J400205 as tb1_J400205"
        sql &= ",tb1.J400206 as tb1_J400206"
        sql &= ",tb1.J400207 as tb1_J400207"
        sql &= ",tb1.J400301 as tb1_J400301"
        sql &= ",tb1.J400302 as tb1_J400302"
        sql &= ",tb1.J400303 as tb1_J400303"
        sql &= ",tb1.J400304 as tb1_J400304"
        sql &= ",tb1.J400305 as tb1_J400305"
        sql &= ",tb1.J400306 as tb1_J400306"
        sql &= ",tb1.J400307 as tb1_J400307"
        sql &= ",tb1.J400401 as tb1_J400401"
        sql &= ",tb1.J400402 as tb1_J400402"
        sql &= ",tb1.J400403 as tb1_J400403"
        sql &= ",tb1.J400404 as tb1_J400404"
        sql &= ",tb1.J400405 as tb1_J400405"
        sql &= ",tb1.J400406 as tb1_J400406"
        sql &= ",tb1.J400407 as tb1_J400407"
        sql &= ",tb1.J404001 as tb1_J404001"
        sql &= ",tb1.J404002 as tb1_J404002"
        sql &= ",tb1.J404003 as tb1_J404003"
        sql &= ",tb1.J404004 as tb1_J404004"
        sql &= ",tb1.J404005 as tb1_J404005"
        sql &= ",tb1.J404006 as tb1_J404006"
        sql &= ",tb1.J404007 as tb1_J404007"
        sql &= ",tb1.J404101 as tb1_J404101"
        sql &= ",tb1.J404102 as tb1_J404102"
        sql &= ",tb1.J404103 as tb1_J404103"
        sql &= ",tb1.J404104 as tb1_J404104"
        sql &= ",tb1.J404105 as tb1_J404105"
        sql &= ",tb1.J404106 as tb1_J404106"
        sql &= ",tb1.J404107 as tb1_J404107"
        sql &= ",tb1.J404401 as tb1_J404401"
        sql &= ",tb1.J404402 as tb1_J404402"
        sql &= ",tb1.J404403 as tb1_J404403"
        sql &= ",tb1.J404404 as tb1_J404404"
        sql &= ",tb1.J404405 as tb1_J404405"
        sql &= ",tb1.J404406 as tb1_J404406"
        sql &= ",tb1.J404407 as tb1_J404407"
        sql &= ",tb1.J404501 as tb1_J404501"
        sql &= ",tb1.J404502 as tb1_J404502"
        sql &= ",tb1.J404503 as tb1_J404503"
        sql &= ",tb1.J404504 as tb1_J404504"
        sql &= ",tb1.J404505 as tb1_J404505"
        sql &= ",tb1.J404506 as tb1_J404506"
        sql &= ",tb1.J404507 as tb1_J404507"
        sql &= ",tb1.J434101 as tb1_J434101"
        sql &= ",tb1.J434102 as tb1_J434102"
        sql &= ",tb1.J434103 as tb1_J434103"
        sql &= ",tb1.J434104 as tb1_J434104"
        sql &= ",tb1.J434105 as tb1_J434105"
        sql &= ",tb1.J434106 as tb1_J434106"
        sql &= ",tb1.J434107 as tb1_J434107"
        sql &= ",tb1.J434501 as tb1_J434501"
        sql &= ",tb1.J434502 as tb1_J434502"
        sql &= ",tb1.J434503 as tb1_J434503"
        sql &= ",tb1.J434504 as tb1_J434504"
        sql &= ",tb1.J434505 as tb1_J434505"
        sql &= ",tb1.J434506 as tb1_J434506"
        sql &= ",tb1.J434507 as tb1_J434507"
        sql &= ",tb1.J464101 as tb1_J464101"
        sql &= ",tb1.J464102 as tb1_J464102"
        sql &= ",tb1.J464103 as tb1_J464103"
        sql &= ",tb1.J464104 as tb1_J464104"
        sql &= ",tb1.J464105 as tb1_J464105"
        sql &= ",tb1.J464106 as tb1_J464106"
        sql &= ",tb1.J464107 as tb1_J464107"
        sql &= ",tb1.J464501 as tb1_J464501"
        sql &= ",tb1.J464502 as tb1_J464502"
        sql &= ",tb1.J464503 as tb1_J464503"
        sql &= ",tb1.J464504 as tb1_J464504"
        sql &= ",tb1.J464505 as tb1_J464505"
        sql &= ",tb1.J464506 as tb1_J464506"
        sql &= ",tb1.J464507 as tb1_J464507"
        ' The leading space on " from" keeps it apart from the last alias. The where clause that
        ' follows also begins with spaces for the same reason, since each piece is appended with
        ' no separator of its own.
        sql &= " from JISY07012 as tb1"
        ' The gikbn1 value is written into the SQL as a constant test, so the mode is chosen by
        ' the database. With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match. With 1, only rows
        ' whose 保険者マスタ entry for the same TCD and HCD has SEL = 1 match. Any other value matches
        ' no row. For example, gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350 give "(tb1.HCD = 350 and 0 = 0)
        ' or (... and 0= 1)", so only HCD 350 is cleared.
        sql &= "  where" &
                    " tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                    "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" &
                    " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " &
                    " and  HCD = tb1.HCD)  = 1 " &
                    " and   " & gikbn1.ToString & "= 1))" &
                    "  and  tb1.HCD between 300 and 887" &
                    "  and  tb1.DIV = 08 "

        ' One Try block covers both the SELECT and every per-row UPDATE, so a failure at any stage
        ' ends up in the same Catch and Finally handling.
        Try
            ' The reader is consumed forward only, one row per Read. The SELECT has no ORDER BY,
            ' so the order in which rows are updated is whatever order the database returns them
            ' in.
            rs1 = db.ExecuteSql2(sql)
            ' Finding no matching rows is not an error. The method still returns True and changes
            ' nothing.
            If rs1.HasRows Then
                ' Read moves to the next row and returns False once the rows run out, which ends
                ' the loop. Read is called before any column access, so the first row is available
                ' inside the loop body.
                Do Until rs1.Read() = False
                    ' sql2 is declared inside the loop, so each row starts from a fresh "UPDATE
                    ' JISY07012 SET " with no text left over from the previous row.
                    Dim sql2 As String = "UPDATE JISY07012 SET "
                    ' The key columns are written back with the values just read, so each row
                    ' keeps its NENDO, TCD, HCD, DIV and CHKKEY and only the J fields change.
                    ' Single quotes are doubled so a value containing one stays literal text.
                    sql2 += " NENDO = " & " '" & rs1("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    ' TCD, HCD and DIV are inserted without quotes. The WHERE filter ensures they
                    ' are non-null numbers for every row read here.
                    sql2 += ",TCD = " & " " & rs1("tb1_TCD")
                    ' The value is concatenated straight from the reader's object into the text.
                    ' For example, a row with HCD 350 adds ",HCD =  350", and the where clause
                    ' limits HCD to the range 300 to 887.
                    sql2 += ",HCD = " & " " & rs1("tb1_HCD")
                    ' DIV is written back as it was read. Together with the NENDO, TCD, HCD and
                    ' CHKKEY assignments, this means the row still matches the same key values
                    ' after the update.
                    sql2 += ",DIV = " & " " & rs1("tb1_DIV")
                    ' A NULL CHKKEY is read as DBNull, whose ToString is empty, so it is written
                    ' back as an empty string rather than NULL.
                    sql2 += ",CHKKEY = " & " '" & rs1("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    ' The fields keep the grouping of the select list, with suffixes 01 to 07 in
                    ' each group. J3001 to J3004 and J3040 are set to empty text. J3041, J3044,
                    ' J3045, J3341, J3345, J3641 and J3645 are set to 0. The J40 half follows the
                    ' same pattern, so a new column belongs in the group whose type it shares.
                    sql2 += ",J300101 = " & " ''"
                    ' Each text field in this group is written as the SQL literal '' (two quotes),
                    ' so it is set to empty text rather than NULL.
                    sql2 += ",J300102 = " & " ''"
                    sql2 += ",J300103 = " & " ''"
                    sql2 += ",J300104 = " & " ''"
                    sql2 += ",J300105 = " & " ''"
                    sql2 += ",J300106 = " & " ''"
                    sql2 += ",J300107 = " & " ''"
                    sql2 += ",J300201 = " & " ''"
                    sql2 += ",J300202 = " & " ''"
                    sql2 += ",J300203 = " & " ''"
                    sql2 += ",J300204 = " & " ''"
                    sql2 += ",J300205 = " & " ''"
                    sql2 += ",J300206 = " & " ''"
                    sql2 += ",J300207 = " & " ''"
                    sql2 += ",J300301 = " & " ''"
                    sql2 += ",J300302 = " & " ''"
                    sql2 += ",J300303 = " & " ''"
                    sql2 += ",J300304 = " & " ''"
                    sql2 += ",J300305 = " & " ''"
                    sql2 += ",J300306 = " & " ''"
                    sql2 += ",J300307 = " & " ''"
                    sql2 += ",J300401 = " & " ''"
                    sql2 += ",J300402 = " & " ''"
                    sql2 += ",J300403 = " & " ''"
                    sql2 += ",J300404 = " & " ''"
                    sql2 += ",J300405 = " & " ''"
                    sql2 += ",J300406 = " & " ''"
                    sql2 += ",J300407 = " & " ''"
                    ' J3040 is the last text group in the J30 half. After its seven columns, every
                    ' remaining J30 assignment is numeric.
                    sql2 += ",J304001 = " & " ''"
                    sql2 += ",J304002 = " & " ''"
                    sql2 += ",J304003 = " & " ''"
                    sql2 += ",J304004 = " & " ''"
                    sql2 += ",J304005 = " & " ''"
                    sql2 += ",J304006 = " & " ''"
                    sql2 += ",J304007 = " & " ''"
                    ' Concatenating the Integer 0 turns it into the text "0", so this piece reads
                    ' ",J304101 =  0" with no quotes, giving a numeric zero.
                    sql2 += ",J304101 = " & " " & 0
                    sql2 += ",J304102 = " & " " & 0
                    sql2 += ",J304103 = " & " " & 0
                    sql2 += ",J304104 = " & " " & 0
                    sql2 += ",J304105 = " & " " & 0
                    sql2 += ",J304106 = " & " " & 0
                    sql2 += ",J304107 = " & " " & 0
                    sql2 += ",J304401 = " & " " & 0
                    sql2 += ",J304402 = " & " " & 0
                    sql2 += ",J304403 = " & " " & 0
                    sql2 += ",J304404 = " & " " & 0
                    sql2 += ",J304405 = " & " " & 0
                    sql2 += ",J304406 = " & " " & 0
                    sql2 += ",J304407 = " & " " & 0
                    sql2 += ",J304501 = " & " " & 0
                    sql2 += ",J304502 = " & " " & 0
                    sql2 += ",J304503 = " & " " & 0
                    sql2 += ",J304504 = " & " " & 0
                    sql2 += ",J304505 = " & " " & 0
                    sql2 += ",J304506 = " & " " & 0
                    sql2 += ",J304507 = " & " " & 0
                    ' The J3341 and J3345 groups are zeroed the same way as J3041 to J3045, and
                    ' the J3641 and J3645 groups come after them.
                    sql2 += ",J334101 = " & " " & 0
                    sql2 += ",J334102 = " & " " & 0
                    sql2 += ",J334103 = " & " " & 0
                    sql2 += ",J334104 = " & " " & 0
                    sql2 += ",J334105 = " & " " & 0
                    sql2 += ",J334106 = " & " " & 0
                    sql2 += ",J334107 = " & " " & 0
                    sql2 += ",J334501 = " & " " & 0
                    sql2 += ",J334502 = " & " " & 0
                    sql2 += ",J334503 = " & " " & 0
                    sql2 += ",J334504 = " & " " & 0
                    sql2 += ",J334505 = " & " " & 0
                    sql2 += ",J334506 = " & " " & 0
                    sql2 += ",J334507 = " & " " & 0
                    sql2 += ",J364101 = " & " " & 0
                    sql2 += ",J364102 = " & " " & 0
                    sql2 += ",J364103 = " & " " & 0
                    sql2 += ",J364104 = " & " " & 0
                    sql2 += ",J364105 = " & " " & 0
                    sql2 += ",J364106 = " & " " & 0
                    sql2 += ",J364107 = " & " " & 0
                    sql2 += ",J364501 = " & " " & 0
                    sql2 += ",J364502 = " & " " & 0
                    sql2 += ",J364503 = " & " " & 0
                    sql2 += ",J364504 = " & " " & 0
                    sql2 += ",J364505 = " & " " & 0
                    sql2 += ",J364506 = " & " " & 0
                    sql2 += ",J364507 = " & " " & 0
                    ' The J40 half starts here and mirrors the J30 half: J4001 to J4004 and J4040
                    ' get empty text, and the numeric groups from J4041 on get 0.
                    sql2 += ",J400101 = " & " ''"
                    sql2 += ",J400102 = " & " ''"
                    sql2 += ",J400103 = " & " ''"
                    sql2 += ",J400104 = " & " ''"
                    sql2 += ",J400105 = " & " ''"
                    sql2 += ",J400106 = " & " ''"
                    sql2 += ",J400107 = " & " ''"
                    sql2 += ",J400201 = " & " ''"
                    sql2 += ",J400202 = " & " ''"
                    sql2 += ",J400203 = " & " ''"
                    sql2 += ",J400204 = " & " ''"
                    sql2 += ",J400205 = " & " ''"
                    sql2 += ",J400206 = " & " ''"
                    sql2 += ",J400207 = " & " ''"
                    sql2 += ",J400301 = " & " ''"
                    sql2 += ",J400302 = " & " ''"
                    sql2 += ",J400303 = " & " ''"
                    sql2 += ",J400304 = " & " ''"
                    sql2 += ",J400305 = " & " ''"
                    sql2 += ",J400306 = " & " ''"
                    sql2 += ",J400307 = " & " ''"
                    sql2 += ",J400401 = " & " ''"
                    sql2 += ",J400402 = " & " ''"
                    sql2 += ",J400403 = " & " ''"
                    sql2 += ",J400404 = " & " ''"
                    sql2 += ",J400405 = " & " ''"
                    sql2 += ",J400406 = " & " ''"
                    sql2 += ",J400407 = " & " ''"
                    sql2 += ",J404001 = " & " ''"
                    sql2 += ",J404002 = " & " ''"
                    sql2 += ",J404003 = " & " ''"
                    sql2 += ",J404004 = " & " ''"
                    sql2 += ",J404005 = " & " ''"
                    sql2 += ",J404006 = " & " ''"
                    sql2 += ",J404007 = " & " ''"
                    ' Numeric zeroing of the J40 half starts here, with the same seven suffixes
                    ' per group as in the J30 half.
                    sql2 += ",J404101 = " & " " & 0
                    sql2 += ",J404102 = " & " " & 0
                    sql2 += ",J404103 = " & " " & 0
                    sql2 += ",J404104 = " & " " & 0
                    sql2 += ",J404105 = " & " " & 0
                    sql2 += ",J404106 = " & " " & 0
                    sql2 += ",J404107 = " & " " & 0
                    sql2 += ",J404401 = " & " " & 0
                    sql2 += ",J404402 = " & " " & 0
                    sql2 += ",J404403 = " & " " & 0
                    sql2 += ",J404404 = " & " " & 0
                    sql2 += ",J404405 = " & " " & 0
                    sql2 += ",J404406 = " & " " & 0
                    sql2 += ",J404407 = " & " " & 0
                    sql2 += ",J404501 = " & " " & 0
                    sql2 += ",J404502 = " & " " & 0
                    sql2 += ",J404503 = " & " " & 0
                    sql2 += ",J404504 = " & " " & 0
                    sql2 += ",J404505 = " & " " & 0
                    sql2 += ",J404506 = " & " " & 0
                    sql2 += ",J404507 = " & " " & 0
                    sql2 += ",J434101 = " & " " & 0
                    sql2 += ",J434102 = " & " " & 0
                    sql2 += ",J434103 = " & " " & 0
                    sql2 += ",J434104 = " & " " & 0
                    sql2 += ",J434105 = " & " " & 0
                    sql2 += ",J434106 = " & " " & 0
                    sql2 += ",J434107 = " & " " & 0
                    sql2 += ",J434501 = " & " " & 0
                    sql2 += ",J434502 = " & " " & 0
                    sql2 += ",J434503 = " & " " & 0
                    sql2 += ",J434504 = " & " " & 0
                    sql2 += ",J434505 = " & " " & 0
                    sql2 += ",J434506 = " & " " & 0
                    sql2 += ",J434507 = " & " " & 0
                    sql2 += ",J464101 = " & " " & 0
                    sql2 += ",J464102 = " & " " & 0
                    sql2 += ",J464103 = " & " " & 0
                    sql2 += ",J464104 = " & " " & 0
                    sql2 += ",J464105 = " & " " & 0
                    sql2 += ",J464106 = " & " " & 0
                    sql2 += ",J464107 = " & " " & 0
                    sql2 += ",J464501 = " & " " & 0
                    sql2 += ",J464502 = " & " " & 0
                    sql2 += ",J464503 = " & " " & 0
                    sql2 += ",J464504 = " & " " & 0
                    sql2 += ",J464505 = " & " " & 0
                    sql2 += ",J464506 = " & " " & 0
                    ' This is the last assignment, and it has no trailing comma, so the where
                    ' clause added next follows the SET list directly. Any new assignment added
                    ' after it needs its own leading comma, as every line here has.
                    sql2 += ",J464507 = " & " " & 0
                    ' Each row is updated by its own statement, addressed only by PKSEQ. An error
                    ' on one row ends the loop, and the rows after it are not reached.
                    sql2 += " where PKSEQ = " & rs1("tb1_PKSEQ") & ";"

                    ' ExecuteSql runs this row's UPDATE before the next Read. This method opens no
                    ' transaction of its own, so whether rows updated before a later failure stay
                    ' changed depends on how db runs its statements.
                    db.ExecuteSql(sql2)
                Loop
            End If
            ' This is reached only after every selected row has been updated without an exception.
            result = True
        Catch ex As Exception
            ' The exception is rethrown with the method name in front, so this function never
            ' returns False. Callers see a failure only as an exception, and the original remains
            ' as the inner exception.
            Throw New Exception("J060122更CL2 " & ex.Message, ex)
        Finally
            ' rs1 is still Nothing if ExecuteSql2 threw, so it is checked before disposal. The
            ' reader is released on both the success and the failure paths.
            If rs1 IsNot Nothing Then
                ' Dispose releases the reader on both the success path and the rethrow path, after
                ' all updates have run or the first failure has stopped them.
                rs1.Dispose()
            End If
        End Try
        ' Control reaches this line only when the Try block completes, so result is True here. The
        ' failure path leaves through the Throw in the Catch block.
        Return result
    End Function
End Class
