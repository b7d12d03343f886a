' Declares the server controls of one ASP.NET page as Protected WithEvents fields, plus private
' fields for the page's working values. Because the class is Partial and inherits Page, these
' control fields are bound by ID to the controls in the page markup when the page is built. Any
' Handles clause in the class can then attach to their events. The private fields live only as
' long as one page instance, and ASP.NET creates a new instance for each request. Any value that
' must survive a postback therefore has to be reloaded or kept outside these fields.
Partial Public Class J07031F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each control field's name must match the control ID in the markup. If only one side is
    ''' renamed, the field stays Nothing at run time and the first member access on it throws.
    ''' </summary>
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Declared WithEvents so that its Click event can be handled with a Handles clause rather than
    ''' with AddHandler.
    ''' </summary>
    Protected WithEvents ButtonDefault As System.Web.UI.WebControls.Button
    ''' <summary>
    ''' DIV01 to DIV36 share one type and a numbered naming pattern, but labels are interleaved
    ''' among them in this list. Declaration order here does not set their order or position on the
    ''' rendered page.
    ''' </summary>
    Protected WithEvents DIV01 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV02 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV03 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV04 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV05 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV06 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV07 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV08 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV09 As System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Labels only render text. As WithEvents fields they expose the standard control events such
    ''' as Load and PreRender, but they carry no user input back on postback.
    ''' </summary>
    Protected WithEvents Label10 As System.Web.UI.WebControls.Label
    Protected WithEvents 前年MSG As System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As System.Web.UI.WebControls.Label
    Protected WithEvents DIV10 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV11 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV12 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV13 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV14 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV15 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV16 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV17 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV18 As System.Web.UI.WebControls.TextBox
    Protected WithEvents 見出し As System.Web.UI.WebControls.Label
    Protected WithEvents DIV19 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV20 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV21 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV22 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV23 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV24 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV25 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV26 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV27 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV28 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV29 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV30 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV31 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV32 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV33 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV34 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV35 As System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV36 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label48 As System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As System.Web.UI.WebControls.Label
    ''' <summary>
    ''' This text box is declared separately from the DIV series, so any loop or lookup built on the
    ''' DIV numbering will not reach it.
    ''' </summary>
    Protected WithEvents J0151 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label26 As System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As System.Web.UI.WebControls.Label
    Protected WithEvents Label47 As System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As System.Web.UI.WebControls.Label
    Protected WithEvents Label54 As System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As System.Web.UI.WebControls.Label
    Protected WithEvents J1011MK As System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As System.Web.UI.WebControls.Label

    ''' <summary>
    ''' These private fields start at their type defaults until code assigns them: Strings are
    ''' Nothing, Integers are 0 and Dates are Date.MinValue.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Both of these are Date, a value type, so an unassigned one equals Date.MinValue rather than
    ''' Nothing. Test against Date.MinValue to tell whether one was set.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' gikbn1 to gikbn3 and gskbn1 to gskbn3 form parallel Integer and String triples. An unset
    ''' Integer cannot be told apart from a stored 0, while an unset String is Nothing.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' This field is Nothing until assigned, so calling a String method on it before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private gchkkey As String

End Class
