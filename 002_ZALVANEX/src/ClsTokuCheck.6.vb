' Checks one month of GETUB0 records against the month before and against sums within the record,
' and appends one display row per result row to the shared GETUERRW array. CHKGB11_412 builds one
' SQL statement that joins each current record to its insurer master row and to the record one
' month earlier, then reads the result row by row. Prior-month values are copied into a string
' array that defaults to "0". Each check then writes an error code, the current value, the
' compared value and a mark into fixed columns. gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gopt1
' and dbj must be set before the call, and OUTCNT and GETUERRW grow with it.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck

    ''' <summary>
    ''' Appends one result row to GETUERRW for each matching record of prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
    ''' year gﾈﾝﾄﾞ and month gﾈﾝｹﾞﾂ. Returns True once all rows are written, including when none
    ''' match. A failure is raised as an exception rather than returned as False.
    ''' </summary>
    Public Function CHKGB11_412(g選択 As Integer) As Boolean
        ' The reader is declared outside the Try so that Finally can see it. If ExecuteSql2
        ' throws, mySr is still Nothing and Finally has nothing to dispose.
        Dim mySr As OdbcDataReader = Nothing

        ' The whole statement is built by string concatenation, and the first assignment below
        ' replaces this empty value.
        Dim sqlSTRING As String = ""

        sqlSTRING = "SELECT "
        ' Every selected column gets a tb1_, tb2_ or tb3_ alias. Current and prior-month columns
        ' share the same names, and the reader tells them apart only through these aliases.
        sqlSTRING = sqlSTRING & " tb1.NENDO As tb1_NENDO"
        sqlSTRING = sqlSTRING & ", tb1.TUKI As tb1_TUKI"
        sqlSTRING = sqlSTRING & ", tb1.TCD As tb1_TCD"
        sqlSTRING = sqlSTRING & ", tb1.HCD As tb1_HCD"
        sqlSTRING = sqlSTRING & ", tb1.G0B208 As tb1_G0B208"
        sqlSTRING = sqlSTRING & ", tb1.G0B209 As tb1_G0B209"
        sqlSTRING = sqlSTRING & ", tb1.G0B210 As tb1_G0B210"
        sqlSTRING = sqlSTRING & ", tb1.G0B211 As tb1_G0B211"
        ' G0B041, G0B043 and G0B044 are selected only from tb1. They feed the sign and sum checks
        ' EGB1156–1161 and the running total for EGB1258, not a comparison with the prior month.
        sqlSTRING = sqlSTRING & ", tb1.G0B041 As tb1_G0B041"
        sqlSTRING = sqlSTRING & ", tb1.G0B042 As tb1_G0B042"
        sqlSTRING = sqlSTRING & ", tb1.G0B043 As tb1_G0B043"
        sqlSTRING = sqlSTRING & ", tb1.G0B044 As tb1_G0B044"
        sqlSTRING = sqlSTRING & ", tb1.G0B099 As tb1_G0B099"
        sqlSTRING = sqlSTRING & ", tb1.G0B105 As tb1_G0B105"
        sqlSTRING = sqlSTRING & ", tb1.G0B111 As tb1_G0B111"
        sqlSTRING = sqlSTRING & ", tb1.G0B174 As tb1_G0B174"
        sqlSTRING = sqlSTRING & ", tb1.G0B175 As tb1_G0B175"
        sqlSTRING = sqlSTRING & ", tb1.G0B186 As tb1_G0B186"
        sqlSTRING = sqlSTRING & ", tb1.G0B023 As tb1_G0B023"
        sqlSTRING = sqlSTRING & ", tb1.G0B190 As tb1_G0B190"
        sqlSTRING = sqlSTRING & ", tb1.G0B030 As tb1_G0B030"
        sqlSTRING = sqlSTRING & ", tb1.G0B207 As tb1_G0B207"
        sqlSTRING = sqlSTRING & ", tb1.G0B033 As tb1_G0B033"
        sqlSTRING = sqlSTRING & ", tb1.GYB4_2 As tb1_GYB4_2"
        sqlSTRING = sqlSTRING & ", tb1.GYB5_2 As tb1_GYB5_2"
        sqlSTRING = sqlSTRING & ", tb1.GYB6_2 As tb1_GYB6_2"
        sqlSTRING = sqlSTRING & ", tb1.G0B035 As tb1_G0B035"
        sqlSTRING = sqlSTRING & ", tb1.G0B037 As tb1_G0B037"
        sqlSTRING = sqlSTRING & ", tb1.G0B039 As tb1_G0B039"
        sqlSTRING = sqlSTRING & ", tb1.G0B071 As tb1_G0B071"
        sqlSTRING = sqlSTRING & ", tb1.G0B072 As tb1_G0B072"
        sqlSTRING = sqlSTRING & ", tb1.G0B073 As tb1_G0B073"
        sqlSTRING = sqlSTRING & ", tb1.G0B074 As tb1_G0B074"
        sqlSTRING = sqlSTRING & ", tb1.G0B075 As tb1_G0B075"
        sqlSTRING = sqlSTRING & ", tb1.G0B152 As tb1_G0B152"
        sqlSTRING = sqlSTRING & ", tb1.G0B154 As tb1_G0B154"
        sqlSTRING = sqlSTRING & ", tb1.G0B077 As tb1_G0B077"
        sqlSTRING = sqlSTRING & ", tb1.G0B078 As tb1_G0B078"
        sqlSTRING = sqlSTRING & ", tb1.G0B079 As tb1_G0B079"
        sqlSTRING = sqlSTRING & ", tb1.G0B080 As tb1_G0B080"
        sqlSTRING = sqlSTRING & ", tb1.G0B084 As tb1_G0B084"
        sqlSTRING = sqlSTRING & ", tb1.G0B085 As tb1_G0B085"
        sqlSTRING = sqlSTRING & ", tb1.G0B091 As tb1_G0B091"
        sqlSTRING = sqlSTRING & ", tb1.G0B093 As tb1_G0B093"
        sqlSTRING = sqlSTRING & ", tb1.G0B201 As tb1_G0B201"

        ' DIV is the only insurer master column read. It lands in w_SAKI_TUKI(0), and when there
        ' is no master row it keeps the default "0".
        sqlSTRING = sqlSTRING & ", tb2.DIV As tb2_DIV"

        ' The tb3 columns are the prior-month values. G0B042 is the only one of the four
        ' G0B041–G0B044 fields taken from tb3, because EGB1161 and the running total both need
        ' last month's G0B042.
        sqlSTRING = sqlSTRING & ", tb3.G0B208 As tb3_G0B208"
        sqlSTRING = sqlSTRING & ", tb3.G0B209 As tb3_G0B209"
        sqlSTRING = sqlSTRING & ", tb3.G0B210 As tb3_G0B210"
        sqlSTRING = sqlSTRING & ", tb3.G0B211 As tb3_G0B211"
        sqlSTRING = sqlSTRING & ", tb3.G0B042 As tb3_G0B042"
        sqlSTRING = sqlSTRING & ", tb3.G0B099 As tb3_G0B099"
        sqlSTRING = sqlSTRING & ", tb3.G0B105 As tb3_G0B105"
        sqlSTRING = sqlSTRING & ", tb3.G0B111 As tb3_G0B111"
        sqlSTRING = sqlSTRING & ", tb3.G0B174 As tb3_G0B174"
        sqlSTRING = sqlSTRING & ", tb3.G0B175 As tb3_G0B175"
        sqlSTRING = sqlSTRING & ", tb3.G0B186 As tb3_G0B186"
        sqlSTRING = sqlSTRING & ", tb3.G0B023 As tb3_G0B023"
        sqlSTRING = sqlSTRING & ", tb3.G0B190 As tb3_G0B190"
        sqlSTRING = sqlSTRING & ", tb3.G0B030 As tb3_G0B030"
        sqlSTRING = sqlSTRING & ", tb3.G0B207 As tb3_G0B207"
        sqlSTRING = sqlSTRING & ", tb3.G0B033 As tb3_G0B033"
        sqlSTRING = sqlSTRING & ", tb3.G0B210 As tb3_G0B210"
        sqlSTRING = sqlSTRING & ", tb3.G0B209 As tb3_G0B209"
        sqlSTRING = sqlSTRING & ", tb3.G0B211 As tb3_G0B211"
        sqlSTRING = sqlSTRING & ", tb3.GYB4_2 As tb3_GYB4_2"
        sqlSTRING = sqlSTRING & ", tb3.GYB5_2 As tb3_GYB5_2"
        sqlSTRING = sqlSTRING & ", tb3.GYB6_2 As tb3_GYB6_2"
        sqlSTRING = sqlSTRING & ", tb3.G0B035 As tb3_G0B035"
        sqlSTRING = sqlSTRING & ", tb3.G0B037 As tb3_G0B037"
        sqlSTRING = sqlSTRING & ", tb3.G0B039 As tb3_G0B039"
        sqlSTRING = sqlSTRING & ", tb3.G0B071 As tb3_G0B071"
        sqlSTRING = sqlSTRING & ", tb3.G0B072 As tb3_G0B072"
        sqlSTRING = sqlSTRING & ", tb3.G0B073 As tb3_G0B073"
        sqlSTRING = sqlSTRING & ", tb3.G0B074 As tb3_G0B074"
        sqlSTRING = sqlSTRING & ", tb3.G0B075 As tb3_G0B075"
        sqlSTRING = sqlSTRING & ", tb3.G0B152 As tb3_G0B152"
        sqlSTRING = sqlSTRING & ", tb3.G0B154 As tb3_G0B154"
        sqlSTRING = sqlSTRING & ", tb3.G0B077 As tb3_G0B077"
        sqlSTRING = sqlSTRING & ", tb3.G0B078 As tb3_G0B078"
        sqlSTRING = sqlSTRING & ", tb3.G0B079 As tb3_G0B079"
        sqlSTRING = sqlSTRING & ", tb3.G0B080 As tb3_G0B080"
        sqlSTRING = sqlSTRING & ", tb3.G0B084 As tb3_G0B084"
        sqlSTRING = sqlSTRING & ", tb3.G0B085 As tb3_G0B085"
        sqlSTRING = sqlSTRING & ", tb3.G0B091 As tb3_G0B091"
        sqlSTRING = sqlSTRING & ", tb3.G0B093 As tb3_G0B093"
        sqlSTRING = sqlSTRING & ", tb3.G0B201 As tb3_G0B201"


        ' Each tb1 row is a current-month record, and each one yields exactly one GETUERRW row.
        sqlSTRING = sqlSTRING & " FROM GETUB0 As tb1 "
        ' This is a LEFT JOIN, so a record without an insurer master row is still checked. In that
        ' case DIV stays "0".
        sqlSTRING = sqlSTRING & " LEFT JOIN 保険者マスタ As tb2"
        ' The join uses both TCD and HCD. If the master held two rows for the same pair, the LEFT
        ' JOIN would return the record twice and two result rows would be appended.
        sqlSTRING = sqlSTRING & " ON(tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' The previous month is matched by subtracting one month from TUKI, and the row must share
        ' the same NENDO, TCD and HCD. With no such row, the LEFT JOIN returns NULL for every tb3
        ' column, and the loop turns these into "0".
        sqlSTRING = sqlSTRING & " LEFT JOIN GETUB0 As tb3"
        ' Because NENDO must also match, a previous month stored under a different NENDO is not
        ' joined. Such a record is checked against zeros for every prior value.
        sqlSTRING = sqlSTRING & " ON(tb1.NENDO=tb3.NENDO AND tb3.TCD=tb1.TCD AND"
        ' The interval subtraction works on the TUKI date. For example, a TUKI on the first of May
        ' joins the row whose TUKI is the first of April.
        sqlSTRING = sqlSTRING & " tb3.HCD=tb1.HCD AND tb3.TUKI=(tb1.TUKI + interval '-1 month'))"
        ' NENDO and TUKI are inserted as quoted literals with their single quotes doubled. TCD and
        ' HCD are appended as bare numbers.
        sqlSTRING = sqlSTRING & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        sqlSTRING = sqlSTRING & " AND tb1.TUKI='" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") & "'"
        sqlSTRING = sqlSTRING & " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' g選択 is written into the SQL as a literal, so the database picks the branch. A value of 0
        ' limits the query to insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; a value of 1 takes every insurer whose master
        ' row has SEL=1. Any other value matches no rows. In both branches HCD must lie in 1–299.
        sqlSTRING = sqlSTRING & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND tb1.HCD between 1 AND 299 "

        CHKGB11_412 = False

        Try
            ' The reader returned here is owned by this method. It is disposed on the normal path
            ' after the loop, and by Finally when an exception is thrown.
            mySr = dbj.ExecuteSql2(sqlSTRING)

            ' With no matching records, nothing is appended and OUTCNT is unchanged.
            If mySr.HasRows Then

                ' Each Read moves to the next joined row. All work for one record, including the
                ' append to GETUERRW, happens inside one pass of this loop.
                Do While mySr.Read

                    ' NENDO is read as a Date through implicit conversion. The WHERE equality on
                    ' NENDO excludes NULLs, so a returned row always has a value here.
                    Dim w_tbl1_NENDO As Date = mySr.Item("tb1_NENDO")

                    ' Index 0 takes DIV from the insurer master and index 1 takes G0B208. From
                    ' index 2 on, each further prior-month column fills an even/odd pair, e.g.
                    ' G0B042 at 8 and 9. Indexes 22–35, 86–93 and 104 are never assigned and keep
                    ' "0".
                    Dim w_SAKI_TUKI(104) As String
                    ' The expected G0B042 for EGB1258 is calculated once per record. It is
                    ' assigned before it is read on every pass, so a value left from the previous
                    ' record never reaches the output.
                    Dim w_SAKI_G0B042 As Decimal
                    '前月該当しないとき進月表示
                    Dim i As Integer
                    ' Every slot starts as "0", so a missing prior month or a NULL column formats
                    ' as 0 and compares as zero.
                    For i = 0 To 104
                        w_SAKI_TUKI(i) = "0"
                    Next i

                    If mySr.HasRows Then
                        ' The reader value is converted to String on assignment. Only a non-NULL
                        ' DIV replaces the "0" default.
                        If IsDBNull(mySr.Item("tb2_DIV")) = False Then
                            w_SAKI_TUKI(0) = (mySr.Item("tb2_DIV"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B208")) = False Then
                            ' Like every copy below, this stores the prior value as text. The
                            ' checks later turn it back into a number through Val or late-bound
                            ' comparison.
                            w_SAKI_TUKI(1) = (mySr.Item("tb3_G0B208"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B209")) = False Then
                            ' Both slots of a pair receive the same value. The checks read the
                            ' even slot, except for G0B042: slot 8 feeds EGB1161 and slot 9 feeds
                            ' the running total.
                            w_SAKI_TUKI(2) = (mySr.Item("tb3_G0B209"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B209")) = False Then
                            w_SAKI_TUKI(3) = (mySr.Item("tb3_G0B209"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B210")) = False Then
                            w_SAKI_TUKI(4) = (mySr.Item("tb3_G0B210"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B210")) = False Then
                            w_SAKI_TUKI(5) = (mySr.Item("tb3_G0B210"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B211")) = False Then
                            w_SAKI_TUKI(6) = (mySr.Item("tb3_G0B211"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B211")) = False Then
                            w_SAKI_TUKI(7) = (mySr.Item("tb3_G0B211"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B042")) = False Then
                            ' Slot 8 holds last month's G0B042. Its negation is the expected
                            ' G0B044 in the EGB1161 check.
                            w_SAKI_TUKI(8) = (mySr.Item("tb3_G0B042"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B042")) = False Then
                            ' Slot 9 holds the same prior G0B042. It is added to this month's
                            ' G0B044 to build w_SAKI_G0B042.
                            w_SAKI_TUKI(9) = (mySr.Item("tb3_G0B042"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B099")) = False Then
                            w_SAKI_TUKI(10) = (mySr.Item("tb3_G0B099"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B099")) = False Then
                            w_SAKI_TUKI(11) = (mySr.Item("tb3_G0B099"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B105")) = False Then
                            w_SAKI_TUKI(12) = (mySr.Item("tb3_G0B105"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B105")) = False Then
                            w_SAKI_TUKI(13) = (mySr.Item("tb3_G0B105"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B111")) = False Then
                            w_SAKI_TUKI(14) = (mySr.Item("tb3_G0B111"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B111")) = False Then
                            w_SAKI_TUKI(15) = (mySr.Item("tb3_G0B111"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B174")) = False Then
                            w_SAKI_TUKI(16) = (mySr.Item("tb3_G0B174"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B174")) = False Then
                            w_SAKI_TUKI(17) = (mySr.Item("tb3_G0B174"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B175")) = False Then
                            w_SAKI_TUKI(18) = (mySr.Item("tb3_G0B175"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B175")) = False Then
                            w_SAKI_TUKI(19) = (mySr.Item("tb3_G0B175"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B186")) = False Then
                            w_SAKI_TUKI(20) = (mySr.Item("tb3_G0B186"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B186")) = False Then
                            w_SAKI_TUKI(21) = (mySr.Item("tb3_G0B186"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B023")) = False Then
                            ' G0B023 starts at slot 36. The unassigned slots 22–35 are seven
                            ' pairs, one for each of the seven blank codes 22–28.
                            w_SAKI_TUKI(36) = (mySr.Item("tb3_G0B023"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B023")) = False Then
                            w_SAKI_TUKI(37) = (mySr.Item("tb3_G0B023"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B190")) = False Then
                            w_SAKI_TUKI(38) = (mySr.Item("tb3_G0B190"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B190")) = False Then
                            w_SAKI_TUKI(39) = (mySr.Item("tb3_G0B190"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B030")) = False Then
                            w_SAKI_TUKI(40) = (mySr.Item("tb3_G0B030"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B030")) = False Then
                            w_SAKI_TUKI(41) = (mySr.Item("tb3_G0B030"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B207")) = False Then
                            w_SAKI_TUKI(42) = (mySr.Item("tb3_G0B207"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B207")) = False Then
                            w_SAKI_TUKI(43) = (mySr.Item("tb3_G0B207"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B033")) = False Then
                            w_SAKI_TUKI(44) = (mySr.Item("tb3_G0B033"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B033")) = False Then
                            w_SAKI_TUKI(45) = (mySr.Item("tb3_G0B033"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B210")) = False Then
                            w_SAKI_TUKI(46) = (mySr.Item("tb3_G0B210"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B210")) = False Then
                            w_SAKI_TUKI(47) = (mySr.Item("tb3_G0B210"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B209")) = False Then
                            w_SAKI_TUKI(48) = (mySr.Item("tb3_G0B209"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B209")) = False Then
                            w_SAKI_TUKI(49) = (mySr.Item("tb3_G0B209"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B211")) = False Then
                            w_SAKI_TUKI(50) = (mySr.Item("tb3_G0B211"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B211")) = False Then
                            w_SAKI_TUKI(51) = (mySr.Item("tb3_G0B211"))
                        End If

                        If IsDBNull(mySr.Item("tb3_GYB4_2")) = False Then
                            w_SAKI_TUKI(52) = (mySr.Item("tb3_GYB4_2"))
                        End If

                        If IsDBNull(mySr.Item("tb3_GYB4_2")) = False Then
                            w_SAKI_TUKI(53) = (mySr.Item("tb3_GYB4_2"))
                        End If

                        If IsDBNull(mySr.Item("tb3_GYB5_2")) = False Then
                            w_SAKI_TUKI(54) = (mySr.Item("tb3_GYB5_2"))
                        End If

                        If IsDBNull(mySr.Item("tb3_GYB5_2")) = False Then
                            w_SAKI_TUKI(55) = (mySr.Item("tb3_GYB5_2"))
                        End If

                        If IsDBNull(mySr.Item("tb3_GYB6_2")) = False Then
                            w_SAKI_TUKI(56) = (mySr.Item("tb3_GYB6_2"))
                        End If

                        If IsDBNull(mySr.Item("tb3_GYB6_2")) = False Then
                            w_SAKI_TUKI(57) = (mySr.Item("tb3_GYB6_2"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B035")) = False Then
                            w_SAKI_TUKI(58) = (mySr.Item("tb3_G0B035"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B035")) = False Then
                            w_SAKI_TUKI(59) = (mySr.Item("tb3_G0B035"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B037")) = False Then
                            w_SAKI_TUKI(60) = (mySr.Item("tb3_G0B037"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B037")) = False Then
                            w_SAKI_TUKI(61) = (mySr.Item("tb3_G0B037"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B039")) = False Then
                            w_SAKI_TUKI(62) = (mySr.Item("tb3_G0B039"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B039")) = False Then
                            w_SAKI_TUKI(63) = (mySr.Item("tb3_G0B039"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B071")) = False Then
                            w_SAKI_TUKI(64) = (mySr.Item("tb3_G0B071"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B071")) = False Then
                            w_SAKI_TUKI(65) = (mySr.Item("tb3_G0B071"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B072")) = False Then
                            w_SAKI_TUKI(66) = (mySr.Item("tb3_G0B072"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B072")) = False Then
                            w_SAKI_TUKI(67) = (mySr.Item("tb3_G0B072"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B073")) = False Then
                            w_SAKI_TUKI(68) = (mySr.Item("tb3_G0B073"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B073")) = False Then
                            w_SAKI_TUKI(69) = (mySr.Item("tb3_G0B073"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B074")) = False Then
                            w_SAKI_TUKI(70) = (mySr.Item("tb3_G0B074"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B074")) = False Then
                            w_SAKI_TUKI(71) = (mySr.Item("tb3_G0B074"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B075")) = False Then
                            w_SAKI_TUKI(72) = (mySr.Item("tb3_G0B075"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B075")) = False Then
                            w_SAKI_TUKI(73) = (mySr.Item("tb3_G0B075"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B152")) = False Then
                            w_SAKI_TUKI(74) = (mySr.Item("tb3_G0B152"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B152")) = False Then
                            w_SAKI_TUKI(75) = (mySr.Item("tb3_G0B152"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B154")) = False Then
                            w_SAKI_TUKI(76) = (mySr.Item("tb3_G0B154"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B154")) = False Then
                            w_SAKI_TUKI(77) = (mySr.Item("tb3_G0B154"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B077")) = False Then
                            w_SAKI_TUKI(78) = (mySr.Item("tb3_G0B077"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B077")) = False Then
                            w_SAKI_TUKI(79) = (mySr.Item("tb3_G0B077"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B078")) = False Then
                            w_SAKI_TUKI(80) = (mySr.Item("tb3_G0B078"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B078")) = False Then
                            w_SAKI_TUKI(81) = (mySr.Item("tb3_G0B078"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B079")) = False Then
                            w_SAKI_TUKI(82) = (mySr.Item("tb3_G0B079"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B079")) = False Then
                            w_SAKI_TUKI(83) = (mySr.Item("tb3_G0B079"))
                        End If
                        If IsDBNull(mySr.Item("tb3_G0B080")) = False Then
                            w_SAKI_TUKI(84) = (mySr.Item("tb3_G0B080"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B080")) = False Then
                            w_SAKI_TUKI(85) = (mySr.Item("tb3_G0B080"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B084")) = False Then
                            ' G0B084 starts at slot 94. The unassigned slots 86–93 are four pairs,
                            ' one for each of the four blank codes 55–58.
                            w_SAKI_TUKI(94) = (mySr.Item("tb3_G0B084"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B084")) = False Then
                            w_SAKI_TUKI(95) = (mySr.Item("tb3_G0B084"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B085")) = False Then
                            w_SAKI_TUKI(96) = (mySr.Item("tb3_G0B085"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B085")) = False Then
                            w_SAKI_TUKI(97) = (mySr.Item("tb3_G0B085"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B091")) = False Then
                            w_SAKI_TUKI(98) = (mySr.Item("tb3_G0B091"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B091")) = False Then
                            w_SAKI_TUKI(99) = (mySr.Item("tb3_G0B091"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B093")) = False Then
                            w_SAKI_TUKI(100) = (mySr.Item("tb3_G0B093"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B093")) = False Then
                            w_SAKI_TUKI(101) = (mySr.Item("tb3_G0B093"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B201")) = False Then
                            ' G0B201 fills the last pair, 102 and 103. It supplies the prior value
                            ' for EGB1254.
                            w_SAKI_TUKI(102) = (mySr.Item("tb3_G0B201"))
                        End If

                        If IsDBNull(mySr.Item("tb3_G0B201")) = False Then
                            w_SAKI_TUKI(103) = (mySr.Item("tb3_G0B201"))
                        End If

                    End If

                    Dim w前月処理対応_KeisanFlg As Decimal
                    ' This is 20 when TUKI falls in April or May of a year other than NENDO's
                    ' year, and 21 otherwise. Substring(4, 2) of "yyyyMMdd" is the two-digit
                    ' month. For example, a NENDO year of Y with a TUKI in May of Y+1 gives 20.
                    w前月処理対応_KeisanFlg = IIf((Date.Parse(mySr.Item("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or Date.Parse(mySr.Item("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And Date.Parse(mySr.Item("tb1_NENDO")).ToString("yyyy") <> Date.Parse(mySr.Item("tb1_TUKI")).ToString("yyyy"), 20, 21)

                    Dim w_tbl1_NENDO_YY As Decimal
                    Dim w_tbl1_TUKI_YY As Decimal
                    Dim w_tbl1_TUKI_MM As Decimal
                    Dim w_SAKI_TUKIFlg As Decimal
                    ' Years and month are held as Decimals. A TUKI in May gives w_tbl1_TUKI_MM =
                    ' 5, so the "04" and "05" literals below are converted and compared as the
                    ' numbers 4 and 5.
                    w_tbl1_NENDO_YY = Date.Parse(mySr.Item("tb1_NENDO")).ToString("yyyy")
                    w_tbl1_TUKI_YY = Date.Parse(mySr.Item("tb1_TUKI")).ToString("yyyy")
                    w_tbl1_TUKI_MM = Date.Parse(mySr.Item("tb1_TUKI")).ToString("MM")
                    ' Val reads the leading number of the DIV text. A missing master row leaves
                    ' "0" in slot 0, so this gives 0.
                    w_SAKI_TUKIFlg = Val(w_SAKI_TUKI(0))

                    ' This is the running-total check. Outside April of the NENDO year, the
                    ' current G0B042 is expected to equal the prior month's G0B042 plus this
                    ' month's G0B044. For example, a prior 1,000 plus a G0B044 of 250 gives 1,250.
                    ' In April of the NENDO year no prior amount is added, so G0B044 alone is
                    ' expected.
                    w_SAKI_G0B042 = If(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", mySr.Item("tb1_G0B044"), Val(w_SAKI_TUKI(9)) + mySr.Item("tb1_G0B044"))
                    ' OUTCNT is shared state and is advanced before writing. Rows are therefore
                    ' 1-based, and this call appends after any rows already in GETUERRW.
                    OUTCNT += 1

                    ' ReDim Preserve can only resize the last dimension. The columns therefore
                    ' stay fixed at 0–400, and each result row is a new index in the second
                    ' dimension.
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    ' NENDO is parsed and reformatted. The "/" in the pattern is the culture's
                    ' date separator, so the text follows the machine's regional settings.
                    GETUERRW(0, OUTCNT) = Date.Parse(mySr.Item("tb1_NENDO")).ToString("yyyy/MM/dd")  '年度

                    If IsDBNull(mySr.Item("tb1_TUKI")) = False Then
                        GETUERRW(1, OUTCNT) = Date.Parse(mySr.Item("tb1_TUKI")).ToString("yyyy/MM/dd")  '月
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If

                    ' TCD and HCD are stored as raw reader values with no number formatting,
                    ' unlike the value columns further on.
                    GETUERRW(2, OUTCNT) = (mySr.Item("tb1_TCD"))  '都道府県番号
                    ' Together with column 0 and column 2, this identifies which record the row
                    ' belongs to.
                    GETUERRW(3, OUTCNT) = (mySr.Item("tb1_HCD"))  '保険者番号
                    ' This is the same expression as w前月処理対応_KeisanFlg. Keep the two identical,
                    ' because the label in column 5 is chosen from the variable, not from this
                    ' column.
                    GETUERRW(4, OUTCNT) = IIf((Date.Parse(mySr.Item("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or Date.Parse(mySr.Item("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And Date.Parse(mySr.Item("tb1_NENDO")).ToString("yyyy") <> Date.Parse(mySr.Item("tb1_TUKI")).ToString("yyyy"), 20, 21)

                    ' A flag of 20 selects the previous-year label for the B table report.
                    GETUERRW(5, OUTCNT) = IIf(w前月処理対応_KeisanFlg = 20, "事業月報Ｂ表（前年）", "事業月報Ｂ表")

                    ' Each check n (6–64) uses four columns: the error code at n, the current
                    ' value at n+84, the prior or expected value at n+168, and the mark at n+252.
                    ' For example, code 6 uses columns 90, 174 and 258. An empty code means the
                    ' check does not apply to this record, but the value and mark columns are
                    ' still filled.
                    GETUERRW(6, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "05", "EGB1150", "")

                    ' Val turns the reader value into a Double, and "#,0" adds group separators
                    ' and rounds away any fraction. For example, 1234567.6 is shown as 1,234,568.
                    GETUERRW(90, OUTCNT) = Val(mySr.Item("tb1_G0B208")).ToString("#,0")
                    ' With no prior-month row, slot 1 still holds "0", so the prior column shows
                    ' 0. The mark then compares the current value with zero.
                    GETUERRW(174, OUTCNT) = Val(w_SAKI_TUKI(1)).ToString("#,0")
                    ' The reader value is compared with a string from w_SAKI_TUKI. Late binding
                    ' converts the string to a number, so this equality is numeric.
                    GETUERRW(258, OUTCNT) = IIf((mySr.Item("tb1_G0B208") = w_SAKI_TUKI(1)), "○", "△")

                    ' Codes EGB1150–1153 share one condition: May in a year other than NENDO's.
                    ' There the current value must equal the previous (April) value. The marks in
                    ' 258–261 are computed whatever the condition gives.
                    GETUERRW(7, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "05", "EGB1151", "")

                    GETUERRW(91, OUTCNT) = Val(mySr.Item("tb1_G0B209")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(w_SAKI_TUKI(2)).ToString("#,0")
                    ' This is an equality comparison between the reader value and the text in slot
                    ' 2, done numerically through late binding.
                    GETUERRW(259, OUTCNT) = IIf((mySr.Item("tb1_G0B209") = w_SAKI_TUKI(2)), "○", "△")

                    GETUERRW(8, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "05", "EGB1152", "")

                    GETUERRW(92, OUTCNT) = Val(mySr.Item("tb1_G0B210")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(w_SAKI_TUKI(4)).ToString("#,0")
                    ' G0B210 is compared with slot 4, the first slot of its pair.
                    GETUERRW(260, OUTCNT) = IIf((mySr.Item("tb1_G0B210") = w_SAKI_TUKI(4)), "○", "△")

                    GETUERRW(9, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "05", "EGB1153", "")

                    GETUERRW(93, OUTCNT) = Val(mySr.Item("tb1_G0B211")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(w_SAKI_TUKI(6)).ToString("#,0")
                    ' G0B211 is compared with slot 6. This completes the four equality checks that
                    ' are tied to May.
                    GETUERRW(261, OUTCNT) = IIf((mySr.Item("tb1_G0B211") = w_SAKI_TUKI(6)), "○", "△")

                    ' VB evaluates And before Or, so this condition reads as (May in a year other
                    ' than NENDO's) Or G0B041 >= 0. EGB1156 is therefore set only outside that May
                    ' case, and only when G0B041 is negative.
                    GETUERRW(10, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "05" Or mySr.Item("tb1_G0B041") >= 0, "", "EGB1156")

                    ' Code 10 shows G0B042 as the current value, because the check asks whether
                    ' G0B042 covers the negated G0B041.
                    GETUERRW(94, OUTCNT) = Val(mySr.Item("tb1_G0B042")).ToString("#,0")
                    ' G0B041 is negated before formatting, so a G0B041 of -300 is displayed as
                    ' 300.
                    GETUERRW(178, OUTCNT) = Val(mySr.Item("tb1_G0B041") * -1).ToString("#,0")
                    ' The expected G0B042 is the negation of G0B041, and the mark is ○ when G0B042
                    ' reaches it. For example, a G0B041 of -300 expects 300, so any G0B042 of 300
                    ' or more is ○. A shortfall shows △ when gopt1 is "0" or empty, and ▲
                    ' otherwise.
                    GETUERRW(262, OUTCNT) = If(mySr.Item("tb1_G0B042") >= mySr.Item("tb1_G0B041") * -1, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))

                    ' EGB1157 is set in every case except May of a year other than NENDO's. This
                    ' condition is the reverse of the one for EGB1158.
                    GETUERRW(11, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "05", "", "EGB1157")

                    GETUERRW(95, OUTCNT) = Val(mySr.Item("tb1_G0B043")).ToString("#,0")
                    ' G0B043 should equal G0B041 + G0B042. For example, -300 and 500 give 200. A
                    ' mismatch is marked △ or ▲ according to gopt1.
                    GETUERRW(179, OUTCNT) = Val(mySr.Item("tb1_G0B041") + mySr.Item("tb1_G0B042")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(mySr.Item("tb1_G0B043") = mySr.Item("tb1_G0B041") + mySr.Item("tb1_G0B042"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))

                    ' Exactly one of EGB1157 and EGB1158 is set for each row, because the two use
                    ' the same condition with opposite results.
                    GETUERRW(12, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "05", "EGB1158", "")

                    ' Column 96 shows the same G0B042 as column 94. Here it is measured against
                    ' zero rather than against -G0B041.
                    GETUERRW(96, OUTCNT) = Val(mySr.Item("tb1_G0B042")).ToString("#,0")
                    ' The expected value here is always zero. A mismatch is marked △ or ▲
                    ' according to gopt1.
                    GETUERRW(180, OUTCNT) = 0.ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(mySr.Item("tb1_G0B042") = 0, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))

                    ' EGB1159 and EGB1160 split the May case by the sign of G0B041, so at most one
                    ' of them is set.
                    GETUERRW(13, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "05" And mySr.Item("tb1_G0B041") < 0, "EGB1159", "")

                    ' Column 97 shows G0B043 so it can be read next to the expected zero.
                    GETUERRW(97, OUTCNT) = Val(mySr.Item("tb1_G0B043")).ToString("#,0")
                    ' The expected value is the constant zero, formatted the same way as the other
                    ' value columns.
                    GETUERRW(181, OUTCNT) = 0.ToString("#,0")
                    ' G0B043 must be zero here. Unlike the three checks above, gopt1 has no effect
                    ' on this mark.
                    GETUERRW(265, OUTCNT) = If(mySr.Item("tb1_G0B043") = 0, "○", "△")

                    GETUERRW(14, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "05" And mySr.Item("tb1_G0B041") >= 0, "EGB1160", "")

                    ' The current column shows G0B041 and the compared column shows G0B043. When
                    ' the code is set, they must be equal.
                    GETUERRW(98, OUTCNT) = Val(mySr.Item("tb1_G0B041")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(mySr.Item("tb1_G0B043")).ToString("#,0")
                    ' G0B041 must equal G0B043 exactly.
                    GETUERRW(266, OUTCNT) = If(mySr.Item("tb1_G0B041") = mySr.Item("tb1_G0B043"), "○", "△")

                    ' EGB1161 applies in the same May case as EGB1158. With a prior G0B042 of P it
                    ' expects G0B044 = -P, so the running total P + (-P) = 0 agrees with EGB1158's
                    ' expected zero.
                    GETUERRW(15, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "05", "EGB1161", "")

                    GETUERRW(99, OUTCNT) = Val(mySr.Item("tb1_G0B044")).ToString("#,0")
                    ' The current G0B044 is expected to be the negation of the prior month's
                    ' G0B042. For example, a prior 1,000 expects -1,000. With no prior row, the
                    ' expected value is 0.
                    GETUERRW(183, OUTCNT) = (w_SAKI_TUKI(8) * -1).ToString("#,0")
                    ' Slot 8 is text. Multiplying it by -1 forces a numeric conversion, so "1000"
                    ' becomes -1000 before the comparison with G0B044.
                    GETUERRW(267, OUTCNT) = If(mySr.Item("tb1_G0B044") = w_SAKI_TUKI(8) * -1, "○", "△")

                    ' EGB1162–1164 apply only in April or May of a year other than NENDO's year.
                    ' Because the month is numeric, this range covers months 4 and 5 only.
                    GETUERRW(16, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM >= "04" And w_tbl1_TUKI_MM <= "05", "EGB1162", "")

                    ' Column 100 shows this month's G0B099, and column 184 shows last month's,
                    ' taken from slot 10.
                    GETUERRW(100, OUTCNT) = Val(mySr.Item("tb1_G0B099")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(w_SAKI_TUKI(10)).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(mySr.Item("tb1_G0B099") = w_SAKI_TUKI(10), "○", "△")

                    ' This uses the same April-or-May condition as EGB1162. The mark checks
                    ' equality with the prior month.
                    GETUERRW(17, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM >= "04" And w_tbl1_TUKI_MM <= "05", "EGB1163", "")

                    GETUERRW(101, OUTCNT) = Val(mySr.Item("tb1_G0B105")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(w_SAKI_TUKI(12)).ToString("#,0")
                    ' G0B105 must equal the prior month's value in slot 12, otherwise △ is shown.
                    GETUERRW(269, OUTCNT) = If(mySr.Item("tb1_G0B105") = w_SAKI_TUKI(12), "○", "△")

                    GETUERRW(18, OUTCNT) = IIf(w_tbl1_NENDO_YY <> w_tbl1_TUKI_YY And w_tbl1_TUKI_MM >= "04" And w_tbl1_TUKI_MM <= "05", "EGB1164", "")

                    GETUERRW(102, OUTCNT) = Val(mySr.Item("tb1_G0B111")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(w_SAKI_TUKI(14)).ToString("#,0")
                    ' G0B111 is compared with slot 14. This is the last equality check before the
                    ' run of >= checks.
                    GETUERRW(270, OUTCNT) = If(mySr.Item("tb1_G0B111") = w_SAKI_TUKI(14), "○", "△")

                    ' From here on, each figure must not fall below the prior month's value (>=).
                    ' The codes are left blank in April of the NENDO year.
                    GETUERRW(19, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1165")

                    ' Column 103 shows this month's G0B174, and column 187 shows last month's,
                    ' from slot 16.
                    GETUERRW(103, OUTCNT) = Val(mySr.Item("tb1_G0B174")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(w_SAKI_TUKI(16)).ToString("#,0")
                    ' This compares a number with text, and late binding does it numerically. For
                    ' example, 500 against "450" gives ○. With no prior row the slot holds "0", so
                    ' any non-negative value gives ○.
                    GETUERRW(271, OUTCNT) = If(mySr.Item("tb1_G0B174") >= w_SAKI_TUKI(16), "○", "△")

                    ' EGB1168 follows the same April-of-NENDO rule as EGB1165.
                    GETUERRW(20, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1168")

                    GETUERRW(104, OUTCNT) = Val(mySr.Item("tb1_G0B175")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(w_SAKI_TUKI(18)).ToString("#,0")
                    ' G0B175 must not be smaller than its prior value in slot 18.
                    GETUERRW(272, OUTCNT) = If(mySr.Item("tb1_G0B175") >= w_SAKI_TUKI(18), "○", "△")

                    ' EGB1169 uses the same condition. Its prior value comes from slot 20.
                    GETUERRW(21, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1169")

                    GETUERRW(105, OUTCNT) = Val(mySr.Item("tb1_G0B186")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(w_SAKI_TUKI(20)).ToString("#,0")
                    ' G0B186 against slot 20 is the last >= check before the blank codes.
                    GETUERRW(273, OUTCNT) = If(mySr.Item("tb1_G0B186") >= w_SAKI_TUKI(20), "○", "△")

                    ' Codes 22–28 carry no check. All four of their columns are set to "" so the
                    ' display receives empty text rather than Nothing.
                    GETUERRW(22, OUTCNT) = ""

                    GETUERRW(106, OUTCNT) = ""
                    GETUERRW(190, OUTCNT) = ""
                    GETUERRW(274, OUTCNT) = ""
                    GETUERRW(23, OUTCNT) = ""

                    GETUERRW(107, OUTCNT) = ""
                    GETUERRW(191, OUTCNT) = ""
                    GETUERRW(275, OUTCNT) = ""
                    GETUERRW(24, OUTCNT) = ""

                    GETUERRW(108, OUTCNT) = ""
                    GETUERRW(192, OUTCNT) = ""
                    GETUERRW(276, OUTCNT) = ""
                    GETUERRW(25, OUTCNT) = ""

                    GETUERRW(109, OUTCNT) = ""
                    GETUERRW(193, OUTCNT) = ""
                    GETUERRW(277, OUTCNT) = ""
                    GETUERRW(26, OUTCNT) = ""

                    GETUERRW(110, OUTCNT) = ""
                    GETUERRW(194, OUTCNT) = ""
                    GETUERRW(278, OUTCNT) = ""
                    GETUERRW(27, OUTCNT) = ""

                    GETUERRW(111, OUTCNT) = ""
                    GETUERRW(195, OUTCNT) = ""
                    GETUERRW(279, OUTCNT) = ""
                    GETUERRW(28, OUTCNT) = ""

                    GETUERRW(112, OUTCNT) = ""
                    GETUERRW(196, OUTCNT) = ""
                    GETUERRW(280, OUTCNT) = ""
                    ' After the blank codes, checks resume with EGB1181. Its prior value is read
                    ' from slot 36.
                    GETUERRW(29, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1181")

                    GETUERRW(113, OUTCNT) = Val(mySr.Item("tb1_G0B023")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(w_SAKI_TUKI(36)).ToString("#,0")
                    ' G0B023 must not fall below the prior value in slot 36.
                    GETUERRW(281, OUTCNT) = If(mySr.Item("tb1_G0B023") >= w_SAKI_TUKI(36), "○", "△")

                    GETUERRW(30, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1183")

                    GETUERRW(114, OUTCNT) = Val(mySr.Item("tb1_G0B190")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(w_SAKI_TUKI(38)).ToString("#,0")
                    ' G0B190 is compared with slot 38. The pattern continues with the slot rising
                    ' by two for each code.
                    GETUERRW(282, OUTCNT) = If(mySr.Item("tb1_G0B190") >= w_SAKI_TUKI(38), "○", "△")

                    GETUERRW(31, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1184")

                    GETUERRW(115, OUTCNT) = Val(mySr.Item("tb1_G0B030")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(w_SAKI_TUKI(40)).ToString("#,0")
                    ' G0B030 is compared with slot 40.
                    GETUERRW(283, OUTCNT) = If(mySr.Item("tb1_G0B030") >= w_SAKI_TUKI(40), "○", "△")

                    GETUERRW(32, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1192")

                    GETUERRW(116, OUTCNT) = Val(mySr.Item("tb1_G0B207")).ToString("#,0")
                    GETUERRW(200, OUTCNT) = Val(w_SAKI_TUKI(42)).ToString("#,0")
                    ' G0B207 is compared with slot 42.
                    GETUERRW(284, OUTCNT) = If(mySr.Item("tb1_G0B207") >= w_SAKI_TUKI(42), "○", "△")

                    GETUERRW(33, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1194")

                    GETUERRW(117, OUTCNT) = Val(mySr.Item("tb1_G0B033")).ToString("#,0")
                    GETUERRW(201, OUTCNT) = Val(w_SAKI_TUKI(44)).ToString("#,0")
                    ' G0B033 is compared with slot 44. This is the last slot before the block of
                    ' codes that reuse the early slots.
                    GETUERRW(285, OUTCNT) = If(mySr.Item("tb1_G0B033") >= w_SAKI_TUKI(44), "○", "△")

                    GETUERRW(34, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1195")

                    ' These are the same fields as codes 6–9 (G0B208, G0B210, G0B209, G0B211),
                    ' here checked with >= instead of equality.
                    GETUERRW(118, OUTCNT) = Val(mySr.Item("tb1_G0B208")).ToString("#,0")
                    ' This reuses slot 1, the same prior G0B208 used by EGB1150. That check
                    ' required equality; this one requires no decrease.
                    GETUERRW(202, OUTCNT) = Val(w_SAKI_TUKI(1)).ToString("#,0")
                    GETUERRW(286, OUTCNT) = If(mySr.Item("tb1_G0B208") >= w_SAKI_TUKI(1), "○", "△")

                    GETUERRW(35, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1197")

                    GETUERRW(119, OUTCNT) = Val(mySr.Item("tb1_G0B210")).ToString("#,0")
                    ' This reuses slot 4, the prior G0B210.
                    GETUERRW(203, OUTCNT) = Val(w_SAKI_TUKI(4)).ToString("#,0")
                    GETUERRW(287, OUTCNT) = If(mySr.Item("tb1_G0B210") >= w_SAKI_TUKI(4), "○", "△")

                    GETUERRW(36, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1198")

                    GETUERRW(120, OUTCNT) = Val(mySr.Item("tb1_G0B209")).ToString("#,0")
                    ' This reuses slot 2, the prior G0B209. So code 35 reads slot 4 and code 36
                    ' reads slot 2, following the field order named above.
                    GETUERRW(204, OUTCNT) = Val(w_SAKI_TUKI(2)).ToString("#,0")
                    GETUERRW(288, OUTCNT) = If(mySr.Item("tb1_G0B209") >= w_SAKI_TUKI(2), "○", "△")

                    GETUERRW(37, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1200")

                    GETUERRW(121, OUTCNT) = Val(mySr.Item("tb1_G0B211")).ToString("#,0")
                    ' This reuses slot 6, the prior G0B211.
                    GETUERRW(205, OUTCNT) = Val(w_SAKI_TUKI(6)).ToString("#,0")
                    GETUERRW(289, OUTCNT) = If(mySr.Item("tb1_G0B211") >= w_SAKI_TUKI(6), "○", "△")

                    GETUERRW(38, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1201")

                    ' The GYB fields take their prior values from slots 52, 54 and 56 in turn.
                    GETUERRW(122, OUTCNT) = Val(mySr.Item("tb1_GYB4_2")).ToString("#,0")
                    GETUERRW(206, OUTCNT) = Val(w_SAKI_TUKI(52)).ToString("#,0")
                    ' GYB4_2 must not fall below the prior value in slot 52.
                    GETUERRW(290, OUTCNT) = If(mySr.Item("tb1_GYB4_2") >= w_SAKI_TUKI(52), "○", "△")

                    GETUERRW(39, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1202")

                    GETUERRW(123, OUTCNT) = Val(mySr.Item("tb1_GYB5_2")).ToString("#,0")
                    GETUERRW(207, OUTCNT) = Val(w_SAKI_TUKI(54)).ToString("#,0")
                    ' GYB5_2 is compared with slot 54.
                    GETUERRW(291, OUTCNT) = If(mySr.Item("tb1_GYB5_2") >= w_SAKI_TUKI(54), "○", "△")

                    GETUERRW(40, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1203")

                    GETUERRW(124, OUTCNT) = Val(mySr.Item("tb1_GYB6_2")).ToString("#,0")
                    GETUERRW(208, OUTCNT) = Val(w_SAKI_TUKI(56)).ToString("#,0")
                    ' GYB6_2 is compared with slot 56.
                    GETUERRW(292, OUTCNT) = If(mySr.Item("tb1_GYB6_2") >= w_SAKI_TUKI(56), "○", "△")

                    GETUERRW(41, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1204")

                    GETUERRW(125, OUTCNT) = Val(mySr.Item("tb1_G0B035")).ToString("#,0")
                    GETUERRW(209, OUTCNT) = Val(w_SAKI_TUKI(58)).ToString("#,0")
                    ' From here to EGB1224, each code reads the slot two above the previous one,
                    ' from 58 through 84.
                    GETUERRW(293, OUTCNT) = If(mySr.Item("tb1_G0B035") >= w_SAKI_TUKI(58), "○", "△")

                    GETUERRW(42, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1208")

                    GETUERRW(126, OUTCNT) = Val(mySr.Item("tb1_G0B037")).ToString("#,0")
                    GETUERRW(210, OUTCNT) = Val(w_SAKI_TUKI(60)).ToString("#,0")
                    ' G0B037 is compared with slot 60.
                    GETUERRW(294, OUTCNT) = If(mySr.Item("tb1_G0B037") >= w_SAKI_TUKI(60), "○", "△")

                    GETUERRW(43, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1209")

                    GETUERRW(127, OUTCNT) = Val(mySr.Item("tb1_G0B039")).ToString("#,0")
                    GETUERRW(211, OUTCNT) = Val(w_SAKI_TUKI(62)).ToString("#,0")
                    ' G0B039 is compared with slot 62.
                    GETUERRW(295, OUTCNT) = If(mySr.Item("tb1_G0B039") >= w_SAKI_TUKI(62), "○", "△")

                    GETUERRW(44, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1213")

                    GETUERRW(128, OUTCNT) = Val(mySr.Item("tb1_G0B071")).ToString("#,0")
                    GETUERRW(212, OUTCNT) = Val(w_SAKI_TUKI(64)).ToString("#,0")
                    ' G0B071 is compared with slot 64.
                    GETUERRW(296, OUTCNT) = If(mySr.Item("tb1_G0B071") >= w_SAKI_TUKI(64), "○", "△")

                    GETUERRW(45, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1214")

                    GETUERRW(129, OUTCNT) = Val(mySr.Item("tb1_G0B072")).ToString("#,0")
                    GETUERRW(213, OUTCNT) = Val(w_SAKI_TUKI(66)).ToString("#,0")
                    ' G0B072 is compared with slot 66.
                    GETUERRW(297, OUTCNT) = If(mySr.Item("tb1_G0B072") >= w_SAKI_TUKI(66), "○", "△")

                    GETUERRW(46, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1215")

                    GETUERRW(130, OUTCNT) = Val(mySr.Item("tb1_G0B073")).ToString("#,0")
                    GETUERRW(214, OUTCNT) = Val(w_SAKI_TUKI(68)).ToString("#,0")
                    ' G0B073 is compared with slot 68.
                    GETUERRW(298, OUTCNT) = If(mySr.Item("tb1_G0B073") >= w_SAKI_TUKI(68), "○", "△")

                    GETUERRW(47, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1216")

                    GETUERRW(131, OUTCNT) = Val(mySr.Item("tb1_G0B074")).ToString("#,0")
                    GETUERRW(215, OUTCNT) = Val(w_SAKI_TUKI(70)).ToString("#,0")
                    ' G0B074 is compared with slot 70.
                    GETUERRW(299, OUTCNT) = If(mySr.Item("tb1_G0B074") >= w_SAKI_TUKI(70), "○", "△")

                    GETUERRW(48, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1217")

                    GETUERRW(132, OUTCNT) = Val(mySr.Item("tb1_G0B075")).ToString("#,0")
                    GETUERRW(216, OUTCNT) = Val(w_SAKI_TUKI(72)).ToString("#,0")
                    ' G0B075 is compared with slot 72.
                    GETUERRW(300, OUTCNT) = If(mySr.Item("tb1_G0B075") >= w_SAKI_TUKI(72), "○", "△")

                    GETUERRW(49, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1219")

                    GETUERRW(133, OUTCNT) = Val(mySr.Item("tb1_G0B152")).ToString("#,0")
                    GETUERRW(217, OUTCNT) = Val(w_SAKI_TUKI(74)).ToString("#,0")
                    ' G0B152 is compared with slot 74.
                    GETUERRW(301, OUTCNT) = If(mySr.Item("tb1_G0B152") >= w_SAKI_TUKI(74), "○", "△")

                    GETUERRW(50, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1220")

                    GETUERRW(134, OUTCNT) = Val(mySr.Item("tb1_G0B154")).ToString("#,0")
                    GETUERRW(218, OUTCNT) = Val(w_SAKI_TUKI(76)).ToString("#,0")
                    ' G0B154 is compared with slot 76.
                    GETUERRW(302, OUTCNT) = If(mySr.Item("tb1_G0B154") >= w_SAKI_TUKI(76), "○", "△")

                    GETUERRW(51, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1221")

                    GETUERRW(135, OUTCNT) = Val(mySr.Item("tb1_G0B077")).ToString("#,0")
                    GETUERRW(219, OUTCNT) = Val(w_SAKI_TUKI(78)).ToString("#,0")
                    ' G0B077 is compared with slot 78.
                    GETUERRW(303, OUTCNT) = If(mySr.Item("tb1_G0B077") >= w_SAKI_TUKI(78), "○", "△")

                    GETUERRW(52, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1222")

                    GETUERRW(136, OUTCNT) = Val(mySr.Item("tb1_G0B078")).ToString("#,0")
                    GETUERRW(220, OUTCNT) = Val(w_SAKI_TUKI(80)).ToString("#,0")
                    ' G0B078 is compared with slot 80.
                    GETUERRW(304, OUTCNT) = If(mySr.Item("tb1_G0B078") >= w_SAKI_TUKI(80), "○", "△")

                    GETUERRW(53, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1223")

                    GETUERRW(137, OUTCNT) = Val(mySr.Item("tb1_G0B079")).ToString("#,0")
                    GETUERRW(221, OUTCNT) = Val(w_SAKI_TUKI(82)).ToString("#,0")
                    ' G0B079 is compared with slot 82.
                    GETUERRW(305, OUTCNT) = If(mySr.Item("tb1_G0B079") >= w_SAKI_TUKI(82), "○", "△")

                    GETUERRW(54, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1224")

                    GETUERRW(138, OUTCNT) = Val(mySr.Item("tb1_G0B080")).ToString("#,0")
                    GETUERRW(222, OUTCNT) = Val(w_SAKI_TUKI(84)).ToString("#,0")
                    ' G0B080 against slot 84 is the last check before blank codes 55–58.
                    GETUERRW(306, OUTCNT) = If(mySr.Item("tb1_G0B080") >= w_SAKI_TUKI(84), "○", "△")

                    ' Codes 55–58 carry no check either. Their columns are set to "" for the same
                    ' reason.
                    GETUERRW(55, OUTCNT) = ""

                    GETUERRW(139, OUTCNT) = ""
                    GETUERRW(223, OUTCNT) = ""
                    GETUERRW(307, OUTCNT) = ""
                    GETUERRW(56, OUTCNT) = ""

                    GETUERRW(140, OUTCNT) = ""
                    GETUERRW(224, OUTCNT) = ""
                    GETUERRW(308, OUTCNT) = ""
                    GETUERRW(57, OUTCNT) = ""

                    GETUERRW(141, OUTCNT) = ""
                    GETUERRW(225, OUTCNT) = ""
                    GETUERRW(309, OUTCNT) = ""
                    GETUERRW(58, OUTCNT) = ""

                    GETUERRW(142, OUTCNT) = ""
                    GETUERRW(226, OUTCNT) = ""
                    GETUERRW(310, OUTCNT) = ""
                    ' Checks resume with EGB1232. Its prior value is read from slot 94, just after
                    ' the unassigned slots 86–93.
                    GETUERRW(59, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1232")

                    GETUERRW(143, OUTCNT) = Val(mySr.Item("tb1_G0B084")).ToString("#,0")
                    GETUERRW(227, OUTCNT) = Val(w_SAKI_TUKI(94)).ToString("#,0")
                    ' G0B084 must not fall below the prior value in slot 94.
                    GETUERRW(311, OUTCNT) = If(mySr.Item("tb1_G0B084") >= w_SAKI_TUKI(94), "○", "△")

                    GETUERRW(60, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1233")

                    GETUERRW(144, OUTCNT) = Val(mySr.Item("tb1_G0B085")).ToString("#,0")
                    GETUERRW(228, OUTCNT) = Val(w_SAKI_TUKI(96)).ToString("#,0")
                    ' G0B085 is compared with slot 96.
                    GETUERRW(312, OUTCNT) = If(mySr.Item("tb1_G0B085") >= w_SAKI_TUKI(96), "○", "△")

                    GETUERRW(61, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1251")

                    GETUERRW(145, OUTCNT) = Val(mySr.Item("tb1_G0B091")).ToString("#,0")
                    GETUERRW(229, OUTCNT) = Val(w_SAKI_TUKI(98)).ToString("#,0")
                    ' G0B091 is compared with slot 98.
                    GETUERRW(313, OUTCNT) = If(mySr.Item("tb1_G0B091") >= w_SAKI_TUKI(98), "○", "△")

                    GETUERRW(62, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1252")

                    GETUERRW(146, OUTCNT) = Val(mySr.Item("tb1_G0B093")).ToString("#,0")
                    GETUERRW(230, OUTCNT) = Val(w_SAKI_TUKI(100)).ToString("#,0")
                    ' G0B093 is compared with slot 100.
                    GETUERRW(314, OUTCNT) = If(mySr.Item("tb1_G0B093") >= w_SAKI_TUKI(100), "○", "△")

                    GETUERRW(63, OUTCNT) = IIf(w_tbl1_NENDO_YY = w_tbl1_TUKI_YY And w_tbl1_TUKI_MM = "04", "", "EGB1254")

                    GETUERRW(147, OUTCNT) = Val(mySr.Item("tb1_G0B201")).ToString("#,0")
                    GETUERRW(231, OUTCNT) = Val(w_SAKI_TUKI(102)).ToString("#,0")
                    ' G0B201 against slot 102 is the last prior-month comparison. Code 64 uses the
                    ' computed running total instead.
                    GETUERRW(315, OUTCNT) = If(mySr.Item("tb1_G0B201") >= w_SAKI_TUKI(102), "○", "△")

                    ' EGB1258 is set on every row. It pairs the current G0B042 with the running
                    ' total computed in w_SAKI_G0B042.
                    GETUERRW(64, OUTCNT) = "EGB1258"

                    ' The current column shows G0B042, the figure the running total must match.
                    GETUERRW(148, OUTCNT) = Val(mySr.Item("tb1_G0B042")).ToString("#,0")

                    ' The expected column shows the running total. For example, a prior 1,000 and
                    ' a G0B044 of 250 display 1,250.
                    GETUERRW(232, OUTCNT) = Val(w_SAKI_G0B042).ToString("#,0")
                    ' This mark is △ on any mismatch, whatever gopt1 holds. Only the sign and sum
                    ' checks EGB1156–1158 switch to ▲.
                    GETUERRW(316, OUTCNT) = If(mySr.Item("tb1_G0B042") = w_SAKI_G0B042, "○", "△")

                Loop
            End If
            ' The reader is set to Nothing after disposal so the Finally block does not dispose it
            ' a second time. On an exception, Finally disposes it instead.
            mySr.Dispose()
            mySr = Nothing
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("CHKGB11_412 " & ex.Message, ex)
        Finally
            If (mySr IsNot Nothing) Then
                mySr.Dispose()
            End If
        End Try

        ' The return value is set after the Try, so it is reached only when no exception escaped
        ' and Finally has already run.
        CHKGB11_412 = True

    End Function
End Class
