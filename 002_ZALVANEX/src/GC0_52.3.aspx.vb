Imports System.Data.SqlClient
Imports System.Web.UI
Partial Public Class GC0画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one SELECT for the month keyed by the three fields above, so they must be set before
    ''' this is called. Unset fields stay at 0 and DateTime.MinValue and are used as they are.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim Sql As String = ""

        Sql = "select "
        ' Every later fragment starts with a comma or a space, because the pieces are joined with
        ' no separator.
        Sql = Sql & " tb1.TUKI as tb1_TUKI"
        Sql = Sql & ",tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.HCD as tb1_HCD"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.G0C031 as tb1_G0C031"
        Sql = Sql & ",tb1.G0C032 as tb1_G0C032"
        Sql = Sql & ",tb1.G0C033 as tb1_G0C033"
        Sql = Sql & ",tb1.G0C034 as tb1_G0C034"
        Sql = Sql & ",tb1.G0C035 as tb1_G0C035"
        Sql = Sql & ",tb1.G0C043 as tb1_G0C043"
        Sql = Sql & ",tb1.G0C044 as tb1_G0C044"
        Sql = Sql & ",tb1.G0C045 as tb1_G0C045"
        Sql = Sql & ",tb1.G0C046 as tb1_G0C046"
        Sql = Sql & ",tb1.G0C047 as tb1_G0C047"
        Sql = Sql & ",tb1.G0C105 as tb1_G0C105"
        Sql = Sql & ",tb1.G0C066 as tb1_G0C066"
        Sql = Sql & ",tb1.G0C068 as tb1_G0C068"
        Sql = Sql & ",tb1.G0C106 as tb1_G0C106"
        Sql = Sql & ",tb1.G0C071 as tb1_G0C071"
        Sql = Sql & ",tb1.G0C073 as tb1_G0C073"
        Sql = Sql & ",tb1.G0C064 as tb1_G0C064"
        Sql = Sql & ",tb1.G0C036 as tb1_G0C036"
        Sql = Sql & ",tb1.G0C048 as tb1_G0C048"
        Sql = Sql & ",tb1.G0C069 as tb1_G0C069"
        Sql = Sql & ",tb1.G0C074 as tb1_G0C074"
        Sql = Sql & ",tb1.MSG201 as tb1_MSG201"
        Sql = Sql & ",tb1.MSG202 as tb1_MSG202"
        Sql = Sql & ",tb1.MSG203 as tb1_MSG203"

        Sql = Sql & ",tb2.G0C375 as tb2_G0C375"
        Sql = Sql & ",tb2.G0C376 as tb2_G0C376"
        Sql = Sql & ",tb2.G0C377 as tb2_G0C377"
        Sql = Sql & ",tb2.G0C378 as tb2_G0C378"
        Sql = Sql & ",tb2.G0C391 as tb2_G0C391"
        Sql = Sql & ",tb2.G0C392 as tb2_G0C392"
        Sql = Sql & ",tb2.G0C393 as tb2_G0C393"
        Sql = Sql & ",tb2.G0C394 as tb2_G0C394"
        Sql = Sql & ",tb2.G0C581 as tb2_G0C581"
        Sql = Sql & ",tb2.G0C584 as tb2_G0C584"
        Sql = Sql & ",tb2.G0C582 as tb2_G0C582"
        Sql = Sql & ",tb2.G0C585 as tb2_G0C585"
        Sql = Sql & ",tb2.G0C583 as tb2_G0C583"
        Sql = Sql & ",tb2.G0C586 as tb2_G0C586"
        Sql = Sql & ",tb2.G0C379 as tb2_G0C379"
        Sql = Sql & ",tb2.G0C395 as tb2_G0C395"

        Sql = Sql & ",tb3.G0C399 as tb3_G0C399"
        Sql = Sql & ",tb3.G0C400 as tb3_G0C400"
        Sql = Sql & ",tb3.G0C401 as tb3_G0C401"
        Sql = Sql & ",tb3.G0C402 as tb3_G0C402"
        Sql = Sql & ",tb3.G0C415 as tb3_G0C415"
        Sql = Sql & ",tb3.G0C416 as tb3_G0C416"
        Sql = Sql & ",tb3.G0C417 as tb3_G0C417"
        Sql = Sql & ",tb3.G0C418 as tb3_G0C418"
        Sql = Sql & ",tb3.G0C587 as tb3_G0C587"
        Sql = Sql & ",tb3.G0C590 as tb3_G0C590"
        Sql = Sql & ",tb3.G0C588 as tb3_G0C588"
        Sql = Sql & ",tb3.G0C591 as tb3_G0C591"
        Sql = Sql & ",tb3.G0C589 as tb3_G0C589"
        Sql = Sql & ",tb3.G0C592 as tb3_G0C592"
        Sql = Sql & ",tb3.G0C403 as tb3_G0C403"
        Sql = Sql & ",tb3.G0C419 as tb3_G0C419"


        Sql = Sql & ",tb4.G0C420 as tb4_G0C420"
        Sql = Sql & ",tb4.G0C421 as tb4_G0C421"
        Sql = Sql & ",tb4.G0C423 as tb4_G0C423"
        Sql = Sql & ",tb4.G0C424 as tb4_G0C424"
        Sql = Sql & ",tb4.G0C432 as tb4_G0C432"
        Sql = Sql & ",tb4.G0C433 as tb4_G0C433"
        Sql = Sql & ",tb4.G0C435 as tb4_G0C435"
        Sql = Sql & ",tb4.G0C436 as tb4_G0C436"
        Sql = Sql & ",tb4.G0C422 as tb4_G0C422"
        Sql = Sql & ",tb4.G0C434 as tb4_G0C434"
        Sql = Sql & ",tb4.G0C593 as tb4_G0C593"
        Sql = Sql & ",tb4.G0C595 as tb4_G0C595"
        Sql = Sql & ",tb4.G0C594 as tb4_G0C594"
        Sql = Sql & ",tb4.G0C596 as tb4_G0C596"
        Sql = Sql & ",tb4.G0C425 as tb4_G0C425"
        Sql = Sql & ",tb4.G0C437 as tb4_G0C437"

        Sql = Sql & ",tb5.G0C559 as tb5_G0C559"
        Sql = Sql & ",tb5.G0C562 as tb5_G0C562"
        Sql = Sql & ",tb5.G0C560 as tb5_G0C560"
        Sql = Sql & ",tb5.G0C563 as tb5_G0C563"
        Sql = Sql & ",tb5.G0C561 as tb5_G0C561"
        Sql = Sql & ",tb5.G0C564 as tb5_G0C564"
        Sql = Sql & ",tb5.G0C597 as tb5_G0C597"
        Sql = Sql & ",tb5.G0C598 as tb5_G0C598"
        Sql = Sql & ",tb5.G0C565 as tb5_G0C565"
        Sql = Sql & ",tb5.G0C573 as tb5_G0C573"
        Sql = Sql & ",tb5.G0C566 as tb5_G0C566"
        Sql = Sql & ",tb5.G0C574 as tb5_G0C574"
        Sql = Sql & ",tb5.G0C567 as tb5_G0C567"
        Sql = Sql & ",tb5.G0C575 as tb5_G0C575"
        Sql = Sql & ",tb5.G0C568 as tb5_G0C568"
        Sql = Sql & ",tb5.G0C576 as tb5_G0C576"
        Sql = Sql & ",tb5.G0C569 as tb5_G0C569"
        Sql = Sql & ",tb5.G0C577 as tb5_G0C577"
        Sql = Sql & ",tb5.G0C570 as tb5_G0C570"
        Sql = Sql & ",tb5.G0C578 as tb5_G0C578"
        Sql = Sql & ",tb5.G0C571 as tb5_G0C571"
        Sql = Sql & ",tb5.G0C579 as tb5_G0C579"
        Sql = Sql & ",tb5.G0C599 as tb5_G0C599"
        Sql = Sql & ",tb5.G0C601 as tb5_G0C601"
        Sql = Sql & ",tb5.G0C600 as tb5_G0C600"
        Sql = Sql & ",tb5.G0C602 as tb5_G0C602"
        Sql = Sql & ",tb5.G0C572 as tb5_G0C572"
        Sql = Sql & ",tb5.G0C580 as tb5_G0C580"

        ' Each table's UPDCHK comes back under its own alias, because the five columns share one
        ' name and would otherwise be indistinguishable in the result.
        Sql = Sql & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql = Sql & ",tb2.UPDCHK as tb2_UPDCHK"
        Sql = Sql & ",tb3.UPDCHK as tb3_UPDCHK"
        Sql = Sql & ",tb4.UPDCHK as tb4_UPDCHK"
        Sql = Sql & ",tb5.UPDCHK as tb5_UPDCHK"


        ' The leading space keeps "from" apart from the last alias.
        Sql = Sql & " from GETUC0 as tb1"
        ' Inner joins return a row only when all five tables hold a row with the same TCD, HCD and
        ' TUKI; if any one is absent the query returns no rows, not a partial record.
        Sql = Sql & " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        Sql = Sql & " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        Sql = Sql & " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        Sql = Sql & " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"

        ' CStr on a DateTime formats it with the current thread culture's short date pattern and
        ' drops the time part when it is midnight, so this literal matches TUKI only when that
        ' format and the stored value agree.
        Sql = Sql & "  where tb1.TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and tb1.TUKI = '" & CStr(Me.gﾈﾝｹﾞﾂ) & "'"

        Sql = Sql & ";"

        Return Sql
    End Function
End Class
