' Defines a web page's code-behind class that exposes the page's server controls as protected
' fields: one form, one button, sixty text boxes DIV01 to DIV60, a text box J0151, and a set of
' labels. ASP.NET builds the control tree from the page markup and fills each field from the
' control whose ID matches the field name, so the fields are only usable once the controls have
' been created, from Init onward. The class also holds a nine-element string array (gupdchk(8)
' gives indices 0 to 8) and one ClsCommon instance plus one Param_Struct per page object. A new
' page object is created for every request, so none of these fields keep their values across
' postbacks unless they are saved elsewhere, such as in view state or session.
Partial Public Class J070112F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fields are Protected rather than Private because the class ASP.NET compiles from the markup
    ''' inherits from this class and must be able to assign them. WithEvents lets methods attach to
    ''' the controls' events through Handles clauses, and reassigning a field moves those handlers
    ''' to the new instance.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Binding is by ID only, so renaming this field or the button's ID in the markup alone leaves
    ''' the field Nothing and any Handles clause on it never fires.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' DIV01 through DIV60 form one numbered series of text boxes that is split in two, 01 to 15
    ''' here and 16 to 60 further down. The order of declaration has no effect on binding or layout,
    ''' because both come from the markup.
    ''' </summary>
    Protected WithEvents DIV01 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV02 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV03 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV04 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV05 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV06 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV07 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV08 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV09 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV10 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV11 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV12 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV13 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV14 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV15 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' The Label controls render their Text inside a span without HTML-encoding it, so any text set
    ''' on them that comes from input must be encoded first.
    ''' </summary>
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し２ As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The DIV series resumes here after the four labels. A new box in the series needs a field
    ''' here and a control with the same ID in the markup.
    ''' </summary>
    Protected WithEvents DIV16 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV17 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV18 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV19 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV20 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV21 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV22 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV23 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV24 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV25 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV26 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV27 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV28 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV29 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV30 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV31 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV32 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV33 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV34 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV35 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV36 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV37 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV38 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV39 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV40 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV41 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV42 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV43 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV44 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV45 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV46 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV47 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV48 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV49 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV50 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV51 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV52 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV53 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV54 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV55 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV56 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV57 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV58 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV59 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV60 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J0151 is the only text box outside the DIV series and binds to the control with that exact
    ''' ID in the same way as the others.
    ''' </summary>
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    ' 更新チェック用
    Dim gupdchk(8) As String

    ' 共通クラス
    Private cm As ClsCommon = New ClsCommon
    ' パラメータ構造体
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

End Class
