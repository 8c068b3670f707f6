' The master ~/LabResult/LabResultHome.master, written as its precompiled class: Mono has no VB compiler for markup.
Namespace ASP
''' <summary>
''' Builds the master's markup as a control tree. FrameworkInitialize calls __BuildControlTree,
''' which adds the head, body and form in document order. Each builder also stores its control in
''' the matching protected field of LR_LabResultHomeMaster, so code-behind can reach it.
''' </summary>
Public Class labresult_labresulthome_master
    Inherits Global.LR_LabResultHomeMaster

    ''' <summary>
    ''' The template a content page supplied for MasterHead, read from ContentTemplates while the
    ''' placeholder is built. It stays Nothing when the page gives none, which leaves the
    ''' placeholder empty.
    ''' </summary>
    Private __Template_MasterHead As System.Web.UI.ITemplate

    Private __Template_DoctorContentPlaceHolder As System.Web.UI.ITemplate

    Public Sub New()
        MyBase.New()
        ' Lets paths starting with ~ or relative paths inside the master resolve against the
        ' ~/LabResult/ folder rather than the content page's folder.
        Me.AppRelativeVirtualPath = "~/LabResult/LabResultHome.master"
        ' The names go in lower case because the framework lowers a content page's
        ' ContentPlaceHolderID before looking it up in this list. A Content control naming a
        ' placeholder not listed here makes the page fail to load.
        Me.ContentPlaceHolders.Add("masterhead")
        Me.ContentPlaceHolders.Add("doctorcontentplaceholder")
    End Sub

    Private Function __BuildControlMasterHead() As System.Web.UI.WebControls.ContentPlaceHolder
        Dim ctrl As System.Web.UI.WebControls.ContentPlaceHolder = New System.Web.UI.WebControls.ContentPlaceHolder()
        Me.MasterHead = ctrl
        ctrl.ID = "MasterHead"
        ' ContentTemplates is keyed by the placeholder ID as the content page wrote it. When no
        ' content page fills the master, ContentTemplates is Nothing and the template field keeps
        ' its earlier value.
        If Me.ContentTemplates IsNot Nothing Then Me.__Template_MasterHead = CType(Me.ContentTemplates("MasterHead"), System.Web.UI.ITemplate)
        If Me.__Template_MasterHead IsNot Nothing Then Me.__Template_MasterHead.InstantiateIn(ctrl)
        Return ctrl
    End Function

    Private Function __BuildControlHead() As System.Web.UI.HtmlControls.HtmlHead
        ' Building the head as an HtmlHead control, rather than literal text, is what gives
        ' content pages a Page.Header to add titles or styles to.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlHead = New System.Web.UI.HtmlControls.HtmlHead("head")
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' ShowError finds divMessage, which is written as a literal inside the form, so the id
        ' reaches the browser unchanged. Clearing the stored timer first means a second message
        ' stays up the full 5000 ms from the last call, not from the first.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <meta charset=""utf-8"" />" & vbCrLf & "    <title>Lab Result Home</title>" & vbCrLf &
            "    <style>" & vbCrLf &
            "        .Message { display: none; position: fixed; top: 8px; right: 8px; z-index: 1000; padding: 8px 14px; color: #fff; font: bold 13px Arial; }" & vbCrLf &
            "        .Message.Info { background: #37a800; } .Message.Warning { background: #e08a00; } .Message.Error { background: #d3471b; }" & vbCrLf &
            "        .SampleColSelection { background: #063652; color: #fff; font: bold 15px Arial; padding: 6px 10px; }" & vbCrLf &
            "    </style>" & vbCrLf & "    <script>" & vbCrLf &
            "    // Shows an Info, Warning or Error message for a few seconds." & vbCrLf &
            "    function ShowError(kind, text) {" & vbCrLf &
            "        var box = document.getElementById('divMessage');" & vbCrLf &
            "        box.className = 'Message ' + kind;" & vbCrLf &
            "        box.textContent = text;" & vbCrLf &
            "        box.style.display = 'block';" & vbCrLf &
            "        clearTimeout(box.hideTimer);" & vbCrLf &
            "        box.hideTimer = setTimeout(function () { box.style.display = 'none'; }, 5000);" & vbCrLf &
            "    }" & vbCrLf & "    </script>" & vbCrLf & "    "))
        ' The MasterHead placeholder follows the built-in styles, so head markup from a content
        ' page comes later and wins over .Message or .SampleColSelection rules of the same
        ' specificity.
        parser.AddParsedSubObject(Me.__BuildControlMasterHead())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        Return ctrl
    End Function

    Private Function __BuildControlScriptManager1() As System.Web.UI.ScriptManager
        Dim ctrl As System.Web.UI.ScriptManager = New System.Web.UI.ScriptManager()
        Me.ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        ' Lets browser script call a content page's shared web methods as JSON endpoints. The
        ' tests post to PatientNoConvert this way.
        ctrl.EnablePageMethods = True
        Return ctrl
    End Function

    Private Function __BuildControlDivSampleColSelection() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.DivSampleColSelection = ctrl
        ctrl.ID = "DivSampleColSelection"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SampleColSelection")
        ' The banner starts hidden and shows only when script or server code changes its display.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none")
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Sample Collection"))
        Return ctrl
    End Function

    Private Function __BuildControlDoctorContentPlaceHolder() As System.Web.UI.WebControls.ContentPlaceHolder
        Dim ctrl As System.Web.UI.WebControls.ContentPlaceHolder = New System.Web.UI.WebControls.ContentPlaceHolder()
        Me.DoctorContentPlaceHolder = ctrl
        ' This ID becomes part of every content control's client ID: hidTabParam renders as
        ' ctl00_DoctorContentPlaceHolder_hidTabParam, which the tests rely on.
        ctrl.ID = "DoctorContentPlaceHolder"
        If Me.ContentTemplates IsNot Nothing Then Me.__Template_DoctorContentPlaceHolder = CType(Me.ContentTemplates("DoctorContentPlaceHolder"), System.Web.UI.ITemplate)
        If Me.__Template_DoctorContentPlaceHolder IsNot Nothing Then Me.__Template_DoctorContentPlaceHolder.InstantiateIn(ctrl)
        Return ctrl
    End Function

    Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
        Dim ctrl As System.Web.UI.HtmlControls.HtmlForm = New System.Web.UI.HtmlControls.HtmlForm()
        Me.form1 = ctrl
        ctrl.ID = "form1"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        ' The ScriptManager sits inside the form and ahead of the content placeholder, so the
        ' content's update panels and page methods find it.
        parser.AddParsedSubObject(Me.__BuildControlScriptManager1())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <div id=""divMessage"" class=""Message""></div>" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlDivSampleColSelection())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlDoctorContentPlaceHolder())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        Return ctrl
    End Function

    Private Sub __BuildControlTree(ByVal ctrl As labresult_labresulthome_master)
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf))
        parser.AddParsedSubObject(Me.__BuildControlHead())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf))
        parser.AddParsedSubObject(Me.__BuildControlform1())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        ' Base initialisation runs first, and the tree is built before Init, so every control and
        ' protected field exists by the time content pages and events use them.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
