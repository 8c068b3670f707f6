''' <summary>
''' Holds the lab result master's controls, which the built page class sets as it builds them: two
''' content placeholders, the form, script manager and banner div.
''' </summary>
Public Class LR_LabResultHomeMaster
    Inherits System.Web.UI.MasterPage

    Protected WithEvents MasterHead As Global.System.Web.UI.WebControls.ContentPlaceHolder
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents DivSampleColSelection As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DoctorContentPlaceHolder As Global.System.Web.UI.WebControls.ContentPlaceHolder
End Class
