''' <summary>
''' 別添１の一括チェックの結果（BCHECK の結果 gmenu2）：GNERR様 と同じ画面で HJERR を示し、GPRINT（ERR4）で印刷する。
''' </summary>
Public Class HTERR様
    Inherits GNERR様

    ''' <summary>
    ''' These overrides replace the base page's table, division and print link; GNERR様 decides how
    ''' each value is used.
    ''' </summary>
    Protected Overrides ReadOnly Property 表 As String
        Get
            Return "HJERR"
        End Get
    End Property
    Protected Overrides ReadOnly Property 区分 As String
        Get
            Return "B"
        End Get
    End Property
    Protected Overrides ReadOnly Property 印刷 As String
        Get
            Return "GPRINT.aspx?P=ERR4"
        End Get
    End Property

End Class
