' Declares the web page's server controls as fields so page code can reach them by name, and holds
' a small per-request check array. ASP.NET fills each WithEvents field from the markup control
' whose ID equals the field name, so the page is laid out as one button, many labels and two
' groups of four text boxes, each text box paired with a label of the same name plus MK. Because a
' new page object is built for every request, none of these fields keeps its value from one
' postback to the next unless it is saved elsewhere.
Partial Public Class J090122画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each field name must match a control ID in the markup exactly; if no control has that ID the
    ''' field stays Nothing and any use of it throws NullReferenceException. WithEvents is what lets
    ''' page methods attach to these controls with Handles clauses.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J0211MK through J0214MK line up one-to-one with the text boxes J0211 through J0214 declared
    ''' below, sharing the same number and adding MK, so code that walks the pairs can build one
    ''' name from the other.
    ''' </summary>
    Protected WithEvents J0211MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0212MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0213MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0214MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The four text boxes in this first group follow the J021n pattern for n from 1 to 4; keeping
    ''' the numbering contiguous matters if controls are looked up by building the ID string.
    ''' </summary>
    Protected WithEvents J0211 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0212 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0213 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0214 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' This second group repeats the first one's layout under J022n, with labels J0221MK to J0224MK
    ''' matching text boxes J0221 to J0224.
    ''' </summary>
    Protected WithEvents J0221MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0222MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0223MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0224MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0221 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0222 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0223 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0224 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label77 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label78 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label79 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label80 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label82 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' The array holds nine slots, indexes 0 through 8, each starting as an empty string, so any
    ''' index outside that range raises IndexOutOfRangeException. It is rebuilt as nine empty
    ''' strings for every request, so a flag set during one postback is gone on the next.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""} '更新可否チェック用

    Private cm As New ClsCommon
    Private pm As ClsCommon.Param_Struct

End Class
