Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Web.Services
Imports System.Globalization
Imports System.Web.Script.Serialization

Namespace ASP
''' <summary>
''' Page class for ~/LabResult/LabResultHome.aspx that creates its whole control tree in code. The
''' tree has a master page with two content regions, a search bar, three Repeaters of request rows,
''' summary count boxes and groups of hidden filter radios, all under one UpdatePanel. Most fixed
''' markup is read as slices of one shared string resource. Server controls are stored in inherited
''' fields so page code can use them. Implementing IRequiresSessionState gives the request
''' read-write session state.
''' </summary>
Public Class labresult_labresulthome_aspx
    Inherits Global.LR_LabResultHome
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance in the application domain. It turns True at the end of the first
    ''' constructor run; after that the resource read and the dependency list are reused rather than
    ''' rebuilt.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Shared string resource loaded by the first instance. FrameworkInitialize points each
    ''' instance at it, and every WriteUTF8ResourceString and CreateResourceBasedLiteralControl call
    ''' in this class reads a slice of it by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Wrapped form of the eight dependency paths built in the constructor; FrameworkInitialize
    ''' registers it again for each instance.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Sub New()
        MyBase.New()
        ' Sets the app-relative path first, so that path resolution during construction and later
        ' works from the ~/LabResult/ folder. This covers the master page file and relative image
        ' URLs such as ../img/search.png.
        Me.AppRelativeVirtualPath = "~/LabResult/LabResultHome.aspx"
        ' Only the first construction fills the shared fields; every later instance skips this
        ' block and reuses what was stored.
        If Not __initialized Then
            ' The resource is read once here; every offset used later in this class indexes into
            ' this one block.
            __stringResource = Me.ReadStringResource()
            ' An upper bound of 7 gives eight slots, 0 to 7. Listing another file means raising
            ' the bound too, or the extra assignment throws IndexOutOfRangeException.
            Dim dependencies(7) As String
            ' The list covers the page markup, its master page and the master's code file, the
            ' Alerts and ToolBar user controls with their code files, and the page code file.
            dependencies(0) = "~/LabResult/LabResultHome.aspx"
            dependencies(1) = "~/LabResult/LabResultHome.master"
            dependencies(2) = "~/LabResult/LabResultHome.master.vb"
            dependencies(3) = "~/UIComponents/Alerts.ascx"
            dependencies(4) = "~/UIComponents/Alerts.ascx.vb"
            dependencies(5) = "~/UIComponents/ToolBar.ascx"
            dependencies(6) = "~/UIComponents/ToolBar.ascx.vb"
            dependencies(7) = "~/LabResult/LabResultHome.aspx.vb"
            ' GetWrappedFileDependencies packages the path array into the object form that
            ' AddWrappedFileDependencies accepts in FrameworkInitialize.
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            ' Set last, so the flag is only True once both shared fields have been filled.
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            ' Returning False turns off automatic wiring of handlers by method name, such as
            ' Page_Load, so any page event handler has to be attached explicitly.
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControlContent1(ByVal ctrl As System.Web.UI.Control)
        ' The head Content gets no child controls; when it renders, __RenderContent1 writes its
        ' whole output directly instead.
        ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__RenderContent1))
    End Sub

    ''' <summary>
    ''' Writes the head region in a fixed order: a resource slice, the encoded App value, a short
    ''' script literal, the encoded callTo value, then the rest of the resource text.
    ''' </summary>
    Private Sub __RenderContent1(ByVal writer As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        ' The arguments are writer, offset, length and an ASCII-only flag. Slices in this class
        ' lie end to end: this one covers 0 to 3324, the next starts at 3324, and 3324 + 37637 =
        ' 40961 is the offset read in __BuildControldivNStations. Changing any slice length
        ' therefore shifts every offset after it.
        Me.WriteUTF8ResourceString(writer, 0, 3324, True)
        ' Request("App") checks the query string, form, cookies and server variables in that
        ' order; a missing key yields Nothing, which JavaScriptStringEncode returns as an empty
        ' string. The next write begins with "') {", so the value lands inside a single-quoted
        ' script string. The encoding escapes quotes, backslashes and control characters in the
        ' value.
        writer.Write(HttpUtility.JavaScriptStringEncode(Request("App")))
        ' The text between the two values is script whose calls are commented out. It ends in "//
        ' SetDocScreen('", so the callTo value is written onto a commented line.
        writer.Write("') {" & vbCrLf & "                //SetDocScreen('App');" & vbCrLf & "            }" & vbCrLf & "            else {" & vbCrLf & "                //  SetDocScreen('")
        ' Same lookup order and encoding as App. Because FrameworkInitialize calls ValidateInput,
        ' these first reads of the request collections are subject to request validation.
        writer.Write(HttpUtility.JavaScriptStringEncode(Request("callTo")))
        ' Resumes at offset 3324, exactly where the first slice stopped, and covers 37637
        ' characters.
        Me.WriteUTF8ResourceString(writer, 3324, 37637, True)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control2(ByVal ctrl As System.Web.UI.Control)
        ' AddParsedSubObject adds children the same way parsed markup would, appending them in
        ' call order.
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' A new LiteralControl is created each time the progress template is instantiated, so
        ' every instance owns its own copy of the waiting message.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            <div class=""divNormalMessage"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivLoadMessage() As System.Web.UI.UpdateProgress
        ' No AssociatedUpdatePanelID is set, so this UpdateProgress shows its template during any
        ' asynchronous postback on the page, including those of UpdatePanel1.
        Dim ctrl As System.Web.UI.UpdateProgress = New System.Web.UI.UpdateProgress()
        ' Stored in the inherited field before any other setup, so page code reaching
        ' divLoadMessage gets this exact instance.
        Me.divLoadMessage = ctrl
        ctrl.TemplateControl = Me
        ' The progress content is built lazily: the builder calls __BuildControl__control2 only
        ' when the template is instantiated.
        ctrl.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ctrl.ID = "divLoadMessage"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidPageType() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' A hidden input whose Value is restored from the posted form on each postback. Nothing
        ' here gives it a starting value, so it stays empty until page code or script sets it.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidPageType = ctrl
        ctrl.TemplateControl = Me
        ' IAttributeAccessor writes straight into the control's attribute collection; here it
        ' repeats the hidden type the control already renders.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPageType"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidReqType() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ' Same setup as hidPageType: an empty hidden field that round-trips through postback, kept
        ' in the inherited hidReqType field.
        Me.hidReqType = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidReqType"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControltxtserpatid() As System.Web.UI.HtmlControls.HtmlInputText
        ' Patient ID search box. Of the search inputs it is the only one with a blur handler and
        ' autofocus.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtserpatid = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' The class pair is shared by the four search text boxes and the pick-up select, so any
        ' rule or selector written against serchclass or Search matches all five.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "serchclass Search")
        ctrl.ID = "txtserpatid"
        ' The style value keeps its embedded line break and indentation; whitespace inside a style
        ' attribute is insignificant to browsers.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%;" & vbCrLf & "                                position: relative; margin-left: 2%;")
        ' The [Alt+1] hint matches accesskey 1 below; which modifier keys trigger an access key
        ' depends on the browser.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Patient ID [Alt+1]")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Patient ID")
        ' GetPatientNumber is called with this input element whenever focus leaves the box,
        ' whether or not the text changed.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "GetPatientNumber(this);")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "1")
        ' An empty value renders autofocus as a bare boolean attribute, so the browser focuses
        ' this box on load. No other control built in this class sets it.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autofocus", "")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControltxtserpatname() As System.Web.UI.HtmlControls.HtmlInputText
        ' Patient name box. It looks like the ID box but has no blur handler and no autofocus.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtserpatname = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "serchclass Search")
        ctrl.ID = "txtserpatname"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%;" & vbCrLf & "                                position: relative; margin-left: 2%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Patient Name [Alt+2]")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Patient Name")
        ' Access key 2, matching the [Alt+2] hint in the placeholder.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "2")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControltxtserdoctor() As System.Web.UI.HtmlControls.HtmlInputText
        ' Doctor name box with access key 3. The chosen doctor's code is kept separately in
        ' hidserdocode, which is added right after this box in DivMainCont.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtserdoctor = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "serchclass Search")
        ctrl.ID = "txtserdoctor"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%;" & vbCrLf & "                                position: relative; margin-left: 2%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Doctor [Alt+3]")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "3")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Doctor")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidserdocode() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Hidden companion of txtserdoctor. It carries a code rather than display text, and its
        ' value round-trips on postback.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidserdocode = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidserdocode"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivNurseStationSel() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Hidden by inline style and holding only whitespace when built, so anything it shows has
        ' to be added after this point.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divNurseStationSel = ctrl
        ctrl.ID = "divNurseStationSel"
        ' The class value contains two spaces; browsers split class lists on any whitespace, so
        ' both class names still apply.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGShadow  divNurseStationSel")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "left: 9px; display: none;")
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhdnNSCode() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Hidden field for a nursing station code. It is nested inside the divNStations span, not
        ' placed in DivMainCont directly.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnNSCode = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnNSCode"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivNStations() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' A span, despite the div prefix in its ID. It holds a resource literal, the hidden
        ' selector div and hdnNSCode, rendered in that order.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        Me.divNStations = ctrl
        ctrl.ID = "divNStations"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "UserName")
        ' Absolute positioning takes the span out of normal flow, so it occupies no space in the
        ' search bar's layout.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer; margin-left: 15px;" & vbCrLf & "                                padding-right: 2px; color: #37A800; line-height: 0px; margin-top: 4px; z-index: 1;" & vbCrLf & "                                position: absolute;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Change Nursing Station")
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' Slice 40961 + 376 ends at 41337, the offset where the RptItemDetails header slice
        ' begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40961, 376, True))
        ' The selector div becomes a child of this span, so in the control tree it sits under
        ' divNStations rather than directly under DivMainCont.
        Dim stationSelector As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivNurseStationSel()
        parser.AddParsedSubObject(stationSelector)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        ' hdnNSCode also sits inside the span, after the selector.
        Dim stationCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnNSCode()
        parser.AddParsedSubObject(stationCodeHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control4() As System.Web.UI.WebControls.ListItem
        ' Value "0" with text All. This is the first option, which browsers display when no option
        ' is marked selected.
        Dim item As System.Web.UI.WebControls.ListItem = New System.Web.UI.WebControls.ListItem()
        item.Value = "0"
        item.Text = "All"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control5() As System.Web.UI.WebControls.ListItem
        Dim item As System.Web.UI.WebControls.ListItem = New System.Web.UI.WebControls.ListItem()
        ' The other options use single letters: D for Doctor, L for Lab and N for Nurse. Server
        ' code reading the posted value sees "0", "D", "L" or "N".
        item.Value = "D"
        item.Text = "Doctor"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control6() As System.Web.UI.WebControls.ListItem
        Dim item As System.Web.UI.WebControls.ListItem = New System.Web.UI.WebControls.ListItem()
        item.Value = "L"
        item.Text = "Lab"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control7() As System.Web.UI.WebControls.ListItem
        Dim item As System.Web.UI.WebControls.ListItem = New System.Web.UI.WebControls.ListItem()
        item.Value = "N"
        item.Text = "Nurse"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlselserpick() As System.Web.UI.HtmlControls.HtmlSelect
        ' Pick-up filter select. Options are appended in call order, so the list reads All,
        ' Doctor, Lab, Nurse; on postback HtmlSelect reselects the option whose value was posted.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlSelect = New System.Web.UI.HtmlControls.HtmlSelect()
        Me.selserpick = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%; position: relative; margin-left: 2%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "serchclass Search")
        ctrl.ID = "selserpick"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Pick Up By")
        ' Each ListItem is a fresh instance from its builder and is added as a parsed child, which
        ' makes it an option of the select.
        Dim allItem As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control4()
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(allItem)
        Dim doctorItem As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control5()
        parser.AddParsedSubObject(doctorItem)
        Dim labItem As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control6()
        parser.AddParsedSubObject(labItem)
        Dim nurseItem As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control7()
        parser.AddParsedSubObject(nurseItem)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControltxtsampletype() As System.Web.UI.HtmlControls.HtmlInputText
        ' Sample type box with no access key. Its code companion hidsersample is added right after
        ' it.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtsampletype = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "serchclass Search")
        ctrl.ID = "txtsampletype"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%;" & vbCrLf & "                                position: relative; margin-left: 2%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Sample Type")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Sample Type")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidsersample() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Hidden code companion for txtsampletype; its value round-trips on postback.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidsersample = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidsersample"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlimgsearch() As System.Web.UI.WebControls.ImageButton
        ' ImageButton posts back with the click coordinates. Because it sits inside UpdatePanel1's
        ' content, the postback is asynchronous rather than a full page load.
        Dim ctrl As System.Web.UI.WebControls.ImageButton = New System.Web.UI.WebControls.ImageButton()
        Me.imgsearch = ctrl
        ' The stylesheet theme skin is applied before the properties below, so CssClass, ImageUrl
        ' and the other settings here take precedence over skin values.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgsearch"
        ctrl.CssClass = "NewButton"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Search [Alt+R]")
        ' The relative URL is resolved from the page folder ~/LabResult/, so it refers to
        ' ~/img/search.png.
        ctrl.ImageUrl = "../img/search.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "vertical-align: middle; position: relative;" & vbCrLf & "                                margin-left: 0%;")
        ' AccessKey R renders the accesskey attribute that the [Alt+R] hint in the title refers
        ' to.
        ctrl.AccessKey = "R"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control8(ByVal ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' The header is a single resource slice (offset 41337, length 2818). The footer only
        ' writes a closing table tag, so the table start has to come from this header text.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(41337, 2818, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control10() As System.Web.UI.DataBoundLiteralControl
        ' The two arguments are the count of static strings and the count of data-bound strings.
        ' Rendering interleaves them and always starts and ends with a static one: s0 b0 s1 b1 s2
        ' b2 s3 here. Three values therefore produce four pieces of fixed markup around them.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(4, 3)
        ctrl.TemplateControl = Me
        ' s0 opens the row and its first cell, which receives the row number.
        ctrl.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
        ' s1 closes the number cell, opens the pickup cell and begins a span whose class value is
        ' b1.
        ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            <span class='")
        ' s2 closes the class attribute, so b2, the pickup date text, becomes the span's content.
        ctrl.SetStaticString(2, "'>" & vbCrLf & "                                                ")
        ' s3 closes the span but leaves the cell open, so the hidden hidpickdate input added next
        ' renders inside this cell.
        ctrl.SetStaticString(3, vbCrLf & "                                            </span>" & vbCrLf & "                                            ")
        ' DataBinding fires for this literal when its Repeater item is data bound, once per row.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control10
        Return ctrl
    End Function

    ''' <summary>
    ''' Worked example: the third row with SampleStatus "All" and a pickup date renders "3", the
    ''' class FuturePickup and the date text. The same row with status "Pending" gets an empty class
    ''' and so a plain span.
    ''' </summary>
    Public Sub __DataBind__control10(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' BindingContainer is the RepeaterItem that owns this template instance. If the control
        ' were placed anywhere other than a Repeater item, the CType would throw
        ' InvalidCastException.
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex counts data rows from zero, so the first row shows 1 and the tenth shows 10;
        ' header and footer are not numbered.
        target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        ' DataItem is Object, so the comparison with "All" is resolved at run time. Every status
        ' other than "All" gives an empty class.
        target.SetDataBoundString(1, System.Convert.ToString(If(container.DataItem("SampleStatus") = "All", "FuturePickup", ""), System.Globalization.CultureInfo.CurrentCulture))
        ' A DBNull pickup date yields empty text. Otherwise the value goes through CDate and then
        ' GenFunction.GetDateString with the pattern dd/MM/yyyy hh:mm tt, using a new GenFunction
        ' for each call.
        target.SetDataBoundString(2, System.Convert.ToString(If(Not IsDBNull(container.DataItem("USD_PICKUPDATE")), New GenFunction().GetDateString(CDate(container.DataItem("USD_PICKUPDATE")), "dd/MM/yyyy hh:mm tt"), ""), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control11() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' The same fixed ID appears in every row. RepeaterItem is a naming container, so each
        ' row's rendered ID and name carry that item's prefix and stay distinct.
        ctrl.ID = "hidpickdate"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Not stored in any page field. Each RepeaterItem owns its own instance, filled by
        ' __DataBinding__control11 during that item's binding.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control11
        Return ctrl
    End Function

    Public Sub __DataBinding__control11(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same expression as the visible pickup text, so in this list the hidden value and the
        ' shown text always agree, including the empty result for DBNull.
        target.Value = System.Convert.ToString(If(Not IsDBNull(container.DataItem("USD_PICKUPDATE")), New GenFunction().GetDateString(CDate(container.DataItem("USD_PICKUPDATE")), "dd/MM/yyyy hh:mm tt"), ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control12() As System.Web.UI.DataBoundLiteralControl
        ' Two statics and one value: s0, the PR_SLNO value, then s1.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Every literal after the first opens with a closing td, which ends the cell the previous
        ' literal left open. Hidden inputs added between two literals therefore sit in the earlier
        ' cell.
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control12
        Return ctrl
    End Function

    Public Sub __DataBind__control12(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString turns DBNull into an empty string, so a null PR_SLNO leaves the cell
        ' empty rather than throwing.
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("PR_SLNO"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control13() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidReqNo carries the same PR_SLNO as the visible text and sits inside that cell.
        ctrl.ID = "hidReqNo"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control13
        Return ctrl
    End Function

    Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PR_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control14() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' The patient number cell carries the EnableSelection class, as do the name and procedure
        ' cells in this row.
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""EnableSelection"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control14
        Return ctrl
    End Function

    Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' PT_NO is shown as stored; DBNull gives an empty cell.
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control15() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidpatno repeats PT_NO inside the patient number cell.
        ctrl.ID = "hidpatno"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control15
        Return ctrl
    End Function

    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control16() As System.Web.UI.DataBoundLiteralControl
        ' Five statics and four values. s0 opens the name cell with a title attribute and b0 fills
        ' it; s1 opens an ellipsis div and b1 is its text. s2 closes the div and cell and opens
        ' the procedure cell's title, followed by b2, s3 and b3. s4 leaves the procedure cell open
        ' for two hidden inputs.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(5, 4)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""EnableSelection"" title='")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            <div class=""EnableSelection"" style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden;" & vbCrLf & "                                                white-space: nowrap;"">" & vbCrLf & "                                                ")
        ' The procedure cell applies the same 100px truncation to the cell itself that the name
        ' uses on its inner div.
        ctrl.SetStaticString(2, "</div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""EnableSelection"" style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden;" & vbCrLf & "                                            white-space: nowrap;"" title='")
        ctrl.SetStaticString(3, "'>" & vbCrLf & "                                            " & vbCrLf & "                                            ")
        ctrl.SetStaticString(4, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control16
        Return ctrl
    End Function

    Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' CStr of DBNull throws InvalidCastException, so every row needs a non-null PTC_PTNAME.
        ' The same proper-cased text fills both the tooltip and the visible div, so a name cut
        ' short by the ellipsis can be read in full on hover.
        target.SetDataBoundString(0, System.Convert.ToString(StrConv(CStr(container.DataItem("PTC_PTNAME")), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(StrConv(CStr(container.DataItem("PTC_PTNAME")), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
        ' ProperCase capitalises the first letter of each word and lowercases the rest, so "BLOOD
        ' SUGAR FASTING" shows as "Blood Sugar Fasting". PDC_DESC must be non-null for the same
        ' CStr reason as the name.
        target.SetDataBoundString(2, System.Convert.ToString(StrConv(CStr(container.DataItem("PDC_DESC")), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(StrConv(CStr(container.DataItem("PDC_DESC")), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control17() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hdnproccode keeps the procedure code PD_CODE next to the readable description in the
        ' same cell.
        ctrl.ID = "hdnproccode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
        Return ctrl
    End Function

    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PD_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control18() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidprocname sits in the procedure cell after a whitespace literal.
        ctrl.ID = "hidprocname"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
        Return ctrl
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Unlike the visible cell, this keeps the description exactly as stored, without
        ' ProperCase, so whatever reads it sees the original casing.
        target.Value = System.Convert.ToString(container.DataItem("PDC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control19() As System.Web.UI.DataBoundLiteralControl
        ' s0 ends with "title=' " (a quote then a space), so the tooltip always begins with a
        ' space before the doctor name.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title=' ")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control19
        Return ctrl
    End Function

    Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' CStr requires DOC_NAME to be non-null. The name is proper-cased for both tooltip and
        ' text.
        target.SetDataBoundString(0, System.Convert.ToString(StrConv(CStr(container.DataItem("DOC_NAME")), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(StrConv(CStr(container.DataItem("DOC_NAME")), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control20() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidReqby holds the doctor code DO_CODE inside the doctor cell.
        ctrl.ID = "hidReqby"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control20
        Return ctrl
    End Function

    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control21() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ' Same cell shape as the doctor cell, but the station description is shown without
        ' ProperCase.
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title=' ")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control21
        Return ctrl
    End Function

    Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' NSC_DESC goes through Convert.ToString only, so DBNull becomes empty text here instead
        ' of throwing.
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("NSC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("NSC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control22() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' In this list hidnscode holds NS_CODE.
        ctrl.ID = "hidnscode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
        Return ctrl
    End Function

    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("NS_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control23() As System.Web.UI.DataBoundLiteralControl
        ' Bed number cell, same plain shape as the request number cell.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control23
        Return ctrl
    End Function

    Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' BDC_NO as stored; DBNull shows empty.
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("BDC_NO"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control24() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' In this list hidBedCode holds BD_CODE.
        ctrl.ID = "hidBedCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control24
        Return ctrl
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("BD_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control25() As System.Web.UI.DataBoundLiteralControl
        ' Container cell with the same truncating style and leading-space tooltip.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title=' ")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control25
        Return ctrl
    End Function

    Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The tooltip gets the proper-cased container text while the cell text (b1) stays as
        ' stored. PPC_CONTAINER must be non-null because CStr runs on it for the tooltip.
        target.SetDataBoundString(0, System.Convert.ToString(StrConv(CStr(container.DataItem("PPC_CONTAINER")), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("PPC_CONTAINER"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control26() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' In this list hidContainerCode holds PPC_CODE.
        ctrl.ID = "hidContainerCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control26
        Return ctrl
    End Function

    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PPC_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control27() As System.Web.UI.DataBoundLiteralControl
        ' Sample type cell, same shape as the container cell.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title=' ")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control27
        Return ctrl
    End Function

    Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The tooltip is proper-cased and the cell text is left as stored; CStr requires SMC_DESC
        ' to be non-null.
        target.SetDataBoundString(0, System.Convert.ToString(StrConv(CStr(container.DataItem("SMC_DESC")), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("SMC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control28() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidSampleType holds SM_CODE.
        ctrl.ID = "hidSampleType"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
        Return ctrl
    End Function

    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("SM_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control29() As System.Web.UI.DataBoundLiteralControl
        ' Four statics and three values: the status badge, the priority badge and the VIP image
        ' all go into one cell, and s3 leaves that cell open for hidreqfor.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(4, 3)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        ctrl.SetStaticString(3, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control29
        Return ctrl
    End Function

    Public Sub __DataBind__control29(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Data-bound strings are written verbatim, which is what lets these branches emit span
        ' markup. "Pending" gives the Pending badge, "Present" the Present badge, and any other
        ' value nothing. "All" rows show no badge here; they are marked through the FuturePickup
        ' class in the second cell instead.
        target.SetDataBoundString(0, System.Convert.ToString(If(container.DataItem("SampleStatus") = "Pending", "<span class='Legend Pending'>Pending</span>", If(container.DataItem("SampleStatus") = "Present", "<span class='Legend Present'>Present</span>", "")), System.Globalization.CultureInfo.CurrentCulture))
        ' Only "H" produces the bold HP badge; any other priority leaves this slot empty.
        target.SetDataBoundString(1, System.Convert.ToString(If(container.DataItem("PRC_PRIORITY") = "H", "<span class='Legend Priority'><b>HP</b></span>", ""), System.Globalization.CultureInfo.CurrentCulture))
        ' PTC_PTTYPE "VV" gives the VVIP image and "VI" the VIP image, both floated right; other
        ' values give none. Example: status "Present", priority "H" and type "VI" render the
        ' Present badge, the HP badge and the VIP image, in that order.
        target.SetDataBoundString(2, System.Convert.ToString(If(container.DataItem("PTC_PTTYPE") = "VV", "<img src='../Img/vvip.png' style='float: right;' alt='VVIP' title='VVIP' />", If(container.DataItem("PTC_PTTYPE") = "VI", "<img src='../Img/vip.png' style='float: right;' alt='VIP' title='VIP' />", "")), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control30() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidreqfor carries the raw patient name, not proper-cased, inside the status cell.
        ctrl.ID = "hidreqfor"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
        Return ctrl
    End Function

    Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control31() As System.Web.UI.HtmlControls.HtmlInputCheckBox
        ' Collect checkbox with no binding handler and no click script, so each fresh bind renders
        ' it unchecked. On postback, its Checked value comes from whether the browser posted it.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox = New System.Web.UI.HtmlControls.HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkcollect"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control32() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidPickupBy sits in the checkbox cell, after the checkbox.
        ctrl.ID = "hidPickupBy"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
        Return ctrl
    End Function

    Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' USC_PICKUPUSERCODE as stored, or empty for DBNull.
        target.Value = System.Convert.ToString(container.DataItem("USC_PICKUPUSERCODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template of RptItemDetails, run once per data row to build a fresh set of controls. The
    ''' add order is the render order and produces 13 cells: number, pickup date, request number,
    ''' patient number, name, procedure, doctor, station, bed, container, sample type, status badges
    ''' and the collect checkbox. Each hidden input sits in the cell whose value it codes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control9(ByVal ctrl As System.Web.UI.Control)
        Dim rowStart As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control10()
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(rowStart)
        Dim pickDateHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control11()
        parser.AddParsedSubObject(pickDateHidden)
        Dim reqNoLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control12()
        parser.AddParsedSubObject(reqNoLiteral)
        Dim reqNoHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control13()
        parser.AddParsedSubObject(reqNoHidden)
        Dim patientNoLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control14()
        parser.AddParsedSubObject(patientNoLiteral)
        Dim patientNoHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control15()
        parser.AddParsedSubObject(patientNoHidden)
        Dim nameLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control16()
        parser.AddParsedSubObject(nameLiteral)
        Dim procCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control17()
        parser.AddParsedSubObject(procCodeHidden)
        ' Whitespace between the two hidden inputs in the procedure cell.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim procNameHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control18()
        parser.AddParsedSubObject(procNameHidden)
        Dim doctorLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control19()
        parser.AddParsedSubObject(doctorLiteral)
        Dim reqByHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control20()
        parser.AddParsedSubObject(reqByHidden)
        Dim stationLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control21()
        parser.AddParsedSubObject(stationLiteral)
        Dim stationHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control22()
        parser.AddParsedSubObject(stationHidden)
        Dim bedLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control23()
        parser.AddParsedSubObject(bedLiteral)
        Dim bedCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control24()
        parser.AddParsedSubObject(bedCodeHidden)
        Dim containerLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control25()
        parser.AddParsedSubObject(containerLiteral)
        Dim containerCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control26()
        parser.AddParsedSubObject(containerCodeHidden)
        Dim sampleLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control27()
        parser.AddParsedSubObject(sampleLiteral)
        Dim sampleTypeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control28()
        parser.AddParsedSubObject(sampleTypeHidden)
        Dim statusLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control29()
        parser.AddParsedSubObject(statusLiteral)
        Dim reqForHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control30()
        parser.AddParsedSubObject(reqForHidden)
        ' Ends the status cell and opens the centred cell that holds the collect checkbox.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center"">" & vbCrLf & "                                            "))
        Dim collectCheck As System.Web.UI.HtmlControls.HtmlInputCheckBox = Me.__BuildControl__control31()
        parser.AddParsedSubObject(collectCheck)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim pickupByHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control32()
        parser.AddParsedSubObject(pickupByHidden)
        ' Ends the checkbox cell and the row. The table is closed by the footer, not per row.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control33(ByVal ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' The footer writes only the closing table tag, so the table start has to come from the
        ' header.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRptItemDetails() As System.Web.UI.WebControls.Repeater
        ' Repeater of sample rows inside DivMainCont. Until DataBind runs it has no items and
        ' renders nothing. Once bound, header and footer render even for zero rows, giving an
        ' empty table. It has no Visible setting, so it shows whenever it has been bound.
        Dim ctrl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        Me.RptItemDetails = ctrl
        ' Three builders: header and footer are built once per binding, and the item builder runs
        ' once per data row.
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control33))
        ctrl.ID = "RptItemDetails"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlDivMainCont() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Main search area: a grey bar of search inputs followed by the RptItemDetails list, all
        ' built as its children in render order.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.DivMainCont = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivMainCont"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' Opens the grey search bar as plain markup before the first input.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        <div style=""background-color: rgb(228, 228, 228); line-height: 30px; padding-left: 10px;" & vbCrLf & "                            color: rgb(6, 54, 82); height: 35px; margin-bottom: 2px;"">" & vbCrLf & "                            "))
        Dim patientIdText As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtserpatid()
        parser.AddParsedSubObject(patientIdText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim patientNameText As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtserpatname()
        parser.AddParsedSubObject(patientNameText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim doctorText As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtserdoctor()
        parser.AddParsedSubObject(doctorText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        ' hidserdocode directly follows the doctor box.
        Dim doctorCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidserdocode()
        parser.AddParsedSubObject(doctorCodeHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            " & vbCrLf & "                            "))
        ' The nursing-station span, with its nested selector and code field, comes next in the
        ' bar.
        Dim stationSpan As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivNStations()
        parser.AddParsedSubObject(stationSpan)
        ' Slice 44155 + 265 ends at 44420, the offset used after the search button.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44155, 265, True))
        Dim pickUpSelect As System.Web.UI.HtmlControls.HtmlSelect = Me.__BuildControlselserpick()
        parser.AddParsedSubObject(pickUpSelect)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim sampleTypeText As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtsampletype()
        parser.AddParsedSubObject(sampleTypeText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim sampleHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidsersample()
        parser.AddParsedSubObject(sampleHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim searchButton As System.Web.UI.WebControls.ImageButton = Me.__BuildControlimgsearch()
        parser.AddParsedSubObject(searchButton)
        ' Slice 44420 + 389 = 44809, the next offset, used after the repeater.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44420, 389, True))
        ' RptItemDetails is a child of DivMainCont, so hiding or removing DivMainCont takes the
        ' list with it.
        Dim itemRepeater As System.Web.UI.WebControls.Repeater = Me.__BuildControlRptItemDetails()
        parser.AddParsedSubObject(itemRepeater)
        ' Slice 44809 + 329 = 45138, where the pending-list header begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44809, 329, True))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControltxtFromDt() As System.Web.UI.HtmlControls.HtmlInputText
        ' From-date box. readonly stops typing in the browser, but unlike a disabled input its
        ' value is still posted with the form.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtFromDt = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' serchdateclass differs from the serchclass used on the main search inputs, so the two
        ' groups can be styled or selected separately.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "serchdateclass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.ID = "txtFromDt"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%; position: relative; margin-left: 2%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "From Date")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "From Date")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControltxtToDate() As System.Web.UI.HtmlControls.HtmlInputText
        ' To-date box, set up the same way as txtFromDt.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtToDate = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "serchdateclass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.ID = "txtToDate"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%; position: relative; margin-left: 2%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "To Date")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "To Date")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlImgPendingSearch() As System.Web.UI.WebControls.ImageButton
        ' Search button for the pending-request panel. It looks like imgsearch but has no access
        ' key.
        Dim ctrl As System.Web.UI.WebControls.ImageButton = New System.Web.UI.WebControls.ImageButton()
        Me.ImgPendingSearch = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ImgPendingSearch"
        ctrl.CssClass = "NewButton"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Search")
        ctrl.ImageUrl = "../img/search.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "vertical-align: middle; position: relative;" & vbCrLf & "                                margin-left: 0%;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnClear() As System.Web.UI.HtmlControls.HtmlInputButton
        ' A plain button of type button, so it does not submit the form on its own. It is hidden
        ' by inline style and is named in UpdatePanel1's trigger for its ServerClick event.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnClear = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnClear"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control34(ByVal ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' Header of RptPendingDetails as a single resource slice: 45138 + 2319 = 47457, the next
        ' header's offset.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(45138, 2319, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control36() As System.Web.UI.DataBoundLiteralControl
        ' Three statics and two values: row number and request date, with s2 leaving the date cell
        ' open for hidpickdate.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style="""">" & vbCrLf & "                                            ")
        ' The HTML comments inside these statics are sent to the browser as part of the markup.
        ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            <!--style=""width: 12%;""-->" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control36
        Return ctrl
    End Function

    Public Sub __DataBind__control36(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        ' CDate on DBNull throws InvalidCastException, so every row needs PRD_DATE.
        ' InvariantCulture keeps the slash separators and the AM/PM marker whatever the current
        ' culture is; a time of 14:05 shows as 02:05 PM.
        target.SetDataBoundString(1, System.Convert.ToString(CDate(container.DataItem("PRD_DATE")).ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control37() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' In this list hidpickdate holds PRD_DATE, not a pickup date.
        ctrl.ID = "hidpickdate"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control37
        Return ctrl
    End Function

    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Converted with the current culture, a DateTime comes out in that culture's general date
        ' and time form. That form can differ from the dd/MM/yyyy text shown in the cell.
        target.Value = System.Convert.ToString(container.DataItem("PRD_DATE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control38() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Patient number cell with the EnableSelection class.
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""EnableSelection"">" & vbCrLf & "                                            <!--style=""width: 12%;""-->" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control38
        Return ctrl
    End Function

    Public Sub __DataBind__control38(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control39() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidpatno holds PT_NO here, as in the first list.
        ctrl.ID = "hidpatno"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control39
        Return ctrl
    End Function

    Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control40() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidPrslno holds the request serial number from column Pr_Slno and sits in the patient
        ' number cell after a whitespace literal.
        ctrl.ID = "hidPrslno"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control40
        Return ctrl
    End Function

    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Pr_Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control41() As System.Web.UI.DataBoundLiteralControl
        ' Name cell with tooltip. Here the name is shown as stored, without the ProperCase used in
        ' the first list.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""EnableSelection"" style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden;" & vbCrLf & "                                            white-space: nowrap;"" title='")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            <!--width: 13%; -->" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control41
        Return ctrl
    End Function

    Public Sub __DataBind__control41(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString makes DBNull an empty name rather than throwing, unlike the CStr path
        ' in the first list.
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control42() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidreqfor holds the raw patient name, as in the first list.
        ctrl.ID = "hidreqfor"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control42
        Return ctrl
    End Function

    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control43() As System.Web.UI.DataBoundLiteralControl
        ' Five statics and four values: a doctor cell and a unit cell, each with its value as both
        ' tooltip and text. s4 leaves the unit cell open for hidnscode.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(5, 4)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title='")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            <!--style=""width: 13%;""-->" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title='")
        ctrl.SetStaticString(3, "'>" & vbCrLf & "                                            <!--style=""width: 13%;""-->" & vbCrLf & "                                            ")
        ctrl.SetStaticString(4, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control43
        Return ctrl
    End Function

    Public Sub __DataBind__control43(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture))
        ' OUC_DESC as stored, used for both tooltip and text.
        target.SetDataBoundString(2, System.Convert.ToString(container.DataItem("OUC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(container.DataItem("OUC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control44() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' Same ID as in the first list, but here hidnscode holds OU_CODE. Anything reading
        ' hidnscode per row gets a station code from RptItemDetails and OU_CODE from this list.
        ctrl.ID = "hidnscode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control44
        Return ctrl
    End Function

    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("OU_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control45() As System.Web.UI.DataBoundLiteralControl
        ' Lab cell, with three statics and two values.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title='")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            <!--style=""width: 12%;""-->" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control45
        Return ctrl
    End Function

    Public Sub __DataBind__control45(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' LAB_DESC is used as both tooltip and text.
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("LAB_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("LAB_DESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control46() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidBedCode holds LB_CODE here, while the first list stores BD_CODE under this ID.
        ctrl.ID = "hidBedCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control46
        Return ctrl
    End Function

    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("LB_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control47() As System.Web.UI.DataBoundLiteralControl
        ' Ordered-date cell.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            <!--style=""width: 13%;""-->" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control47
        Return ctrl
    End Function

    Public Sub __DataBind__control47(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same rule as PRD_DATE: CDate needs a non-null PRD_ORDERED_DATE, and the invariant
        ' pattern gives dd/MM/yyyy hh:mm tt.
        target.SetDataBoundString(0, System.Convert.ToString(CDate(container.DataItem("PRD_ORDERED_DATE")).ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control48() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidContainerCode holds PRD_ORDERED_DATE here, as current-culture date text, while the
        ' first list stores PPC_CODE under this ID.
        ctrl.ID = "hidContainerCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control48
        Return ctrl
    End Function

    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PRD_ORDERED_DATE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control49() As System.Web.UI.DataBoundLiteralControl
        ' Four statics and three values. The type cell (nowrap keeps its badges on one line) gets
        ' the OP/IP badge, the priority badge and the VIP image; s3 closes it and opens a centred
        ' last cell.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(4, 3)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td nowrap>" & vbCrLf & "                                            <!--style=""width: 10%;""-->" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center;"">" & vbCrLf & "                                            <!--width: 2%; -->" & vbCrLf & "                                            " & vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control49
        Return ctrl
    End Function

    Public Sub __DataBind__control49(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' "OP" gives the OP badge, "IP" the IP badge, and any other value an empty Legend span, so
        ' the cell always holds one span.
        target.SetDataBoundString(0, System.Convert.ToString(If(container.DataItem("PTC_TYPE") = "OP", "<span class='Legend OP'>OP</span>", If(container.DataItem("PTC_TYPE") = "IP", "<span class='Legend IP'>IP</span>", "<span class='Legend'></span>")), System.Globalization.CultureInfo.CurrentCulture))
        ' Same "H" test as the first list, but here the HP text is not bold.
        target.SetDataBoundString(1, System.Convert.ToString(If(container.DataItem("PRC_PRIORITY") = "H", "<span class='Legend Priority'>HP</span>", ""), System.Globalization.CultureInfo.CurrentCulture))
        ' This list reads the patient type from column PTTYPE, whereas the first list reads
        ' PTC_PTTYPE. The "VV" and "VI" values map to the same images.
        target.SetDataBoundString(2, System.Convert.ToString(If(container.DataItem("PTTYPE") = "VV", "<img src='../Img/vvip.png' style='float: right;' alt='VVIP' title='VVIP' />", If(container.DataItem("PTTYPE") = "VI", "<img src='../Img/vip.png' style='float: right;' alt='VIP' title='VIP' />", "")), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control50() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidPackageCode holds PK_CODE and is the only content of the last cell; this list has no
        ' collect checkbox.
        ctrl.ID = "hidPackageCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control50
        Return ctrl
    End Function

    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PK_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template of RptPendingDetails, producing 10 cells: number, request date, patient
    ''' number, name, doctor, unit, lab, ordered date, type badges, and a last cell holding only
    ''' hidPackageCode. Several hidden inputs reuse the first list's IDs for different columns, so
    ''' per-row lookups by ID depend on which list the row came from.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control35(ByVal ctrl As System.Web.UI.Control)
        Dim rowStart As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control36()
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(rowStart)
        Dim pickDateHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control37()
        parser.AddParsedSubObject(pickDateHidden)
        Dim patientNoLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control38()
        parser.AddParsedSubObject(patientNoLiteral)
        Dim patientNoHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control39()
        parser.AddParsedSubObject(patientNoHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim reqSlNoHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control40()
        parser.AddParsedSubObject(reqSlNoHidden)
        Dim nameLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control41()
        parser.AddParsedSubObject(nameLiteral)
        Dim reqForHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control42()
        parser.AddParsedSubObject(reqForHidden)
        Dim doctorUnitLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control43()
        parser.AddParsedSubObject(doctorUnitLiteral)
        Dim unitHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control44()
        parser.AddParsedSubObject(unitHidden)
        Dim labLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control45()
        parser.AddParsedSubObject(labLiteral)
        Dim labCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control46()
        parser.AddParsedSubObject(labCodeHidden)
        Dim orderedDateLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control47()
        parser.AddParsedSubObject(orderedDateLiteral)
        Dim orderedDateHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control48()
        parser.AddParsedSubObject(orderedDateHidden)
        Dim typeLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control49()
        parser.AddParsedSubObject(typeLiteral)
        Dim packageCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control50()
        parser.AddParsedSubObject(packageCodeHidden)
        ' Closes the package-code cell and the row.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control51(ByVal ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' The footer writes only the closing table tag.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRptPendingDetails() As System.Web.UI.WebControls.Repeater
        ' Pending-request list. It lives inside DivPendingRequest, which starts with Visible
        ' False, so it emits nothing until that div is made visible, whether or not it has been
        ' bound.
        Dim ctrl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        Me.RptPendingDetails = ctrl
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control34))
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control35))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control51))
        ctrl.ID = "RptPendingDetails"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control52(ByVal ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' Header of RptPatientBills: 47457 + 2404 = 49861, the offset used at the top of
        ' DivPendingRequest.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47457, 2404, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control54() As System.Web.UI.DataBoundLiteralControl
        ' Same first two cells as the pending list: number and request date.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control54
        Return ctrl
    End Function

    Public Sub __DataBind__control54(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        ' CDate requires a non-null PRD_DATE, which is formatted with the invariant pattern.
        target.SetDataBoundString(1, System.Convert.ToString(CDate(container.DataItem("PRD_DATE")).ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control55() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' PRD_DATE again, this time as current-culture text.
        ctrl.ID = "hidpickdate"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control55
        Return ctrl
    End Function

    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PRD_DATE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control56() As System.Web.UI.DataBoundLiteralControl
        ' Patient number cell. Unlike the other two lists, it has no EnableSelection class.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control56
        Return ctrl
    End Function

    Public Sub __DataBind__control56(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidpatno holds PT_NO.
        ctrl.ID = "hidpatno"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control57
        Return ctrl
    End Function

    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control58() As System.Web.UI.DataBoundLiteralControl
        ' Name cell; the tooltip starts with a space because s0 ends in "title=' ".
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title=' ")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control58
        Return ctrl
    End Function

    Public Sub __DataBind__control58(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' PTC_PTNAME as stored, or empty for DBNull.
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control59() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidreqfor holds the raw patient name.
        ctrl.ID = "hidreqfor"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control59
        Return ctrl
    End Function

    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control60() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidpttype holds the raw PTTYPE code, such as "VV" or "VI", alongside the image the type
        ' cell shows for it.
        ctrl.ID = "hidpttype"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control60
        Return ctrl
    End Function

    Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PTTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control61() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hidPtAdmitType holds PTC_TYPE, the same value that picks the OP or IP badge in this row.
        ctrl.ID = "hidPtAdmitType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control61
        Return ctrl
    End Function

    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PTC_TYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control62() As System.Web.UI.DataBoundLiteralControl
        ' Doctor and unit cells; s4 leaves the unit cell open for hidnscode.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(5, 4)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title=' ")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title=' ")
        ctrl.SetStaticString(3, "'>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(4, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control62
        Return ctrl
    End Function

    Public Sub __DataBind__control62(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Convert.ToString(container.DataItem("OUC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(container.DataItem("OUC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control63() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidnscode holds OU_CODE here, as in the pending list.
        ctrl.ID = "hidnscode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control63
        Return ctrl
    End Function

    Public Sub __DataBinding__control63(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("OU_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control64() As System.Web.UI.DataBoundLiteralControl
        ' Lab cell, same shape as in the pending list.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""max-width: 100px; text-overflow: ellipsis; overflow: hidden; white-space: nowrap;""" & vbCrLf & "                                            title=' ")
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control64
        Return ctrl
    End Function

    Public Sub __DataBind__control64(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("LAB_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("LAB_DESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control65() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidBedCode holds LB_CODE, matching the pending list.
        ctrl.ID = "hidBedCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control65
        Return ctrl
    End Function

    Public Sub __DataBinding__control65(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("LB_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control66() As System.Web.UI.DataBoundLiteralControl
        ' Ordered-date cell.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control66
        Return ctrl
    End Function

    Public Sub __DataBind__control66(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' CDate requires a non-null PRD_ORDERED_DATE.
        target.SetDataBoundString(0, System.Convert.ToString(CDate(container.DataItem("PRD_ORDERED_DATE")).ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control67() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' hidContainerCode holds PRD_ORDERED_DATE as current-culture text.
        ctrl.ID = "hidContainerCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control67
        Return ctrl
    End Function

    Public Sub __DataBinding__control67(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PRD_ORDERED_DATE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control68() As System.Web.UI.DataBoundLiteralControl
        ' After the type badges, s3 opens a centred cell with class checkclass for the collect
        ' checkbox.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(4, 3)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td nowrap>" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center;"" class=""checkclass"">" & vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control68
        Return ctrl
    End Function

    Public Sub __DataBind__control68(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same OP/IP choice as the pending list. The fallback's class value ends in a space, which
        ' browsers ignore.
        target.SetDataBoundString(0, System.Convert.ToString(If(container.DataItem("PTC_TYPE") = "OP", "<span class='Legend OP'>OP</span>", If(container.DataItem("PTC_TYPE") = "IP", "<span class='Legend IP'>IP</span>", "<span class='Legend '></span>")), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(If(container.DataItem("PRC_PRIORITY") = "H", "<span class='Legend Priority'>HP</span>", ""), System.Globalization.CultureInfo.CurrentCulture))
        ' Reads PTTYPE, like the pending list.
        target.SetDataBoundString(2, System.Convert.ToString(If(container.DataItem("PTTYPE") = "VV", "<img src='../Img/vvip.png' style='float: right;' alt='VVIP' title='VVIP' />", If(container.DataItem("PTTYPE") = "VI", "<img src='../Img/vip.png' style='float: right;' alt='VIP' title='VIP' />", "")), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control69() As System.Web.UI.HtmlControls.HtmlInputCheckBox
        ' Collect checkbox for this list. Unlike the first list's checkbox, it is data bound and
        ' calls CheckData with itself on every click.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox = New System.Web.UI.HtmlControls.HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkcollect"
        ' CheckData runs in the browser on each click, before any postback happens.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "CheckData(this);")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control69
        Return ctrl
    End Function

    Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputCheckBox = CType(sender, System.Web.UI.HtmlControls.HtmlInputCheckBox)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' CBool accepts a Boolean, a number (0 is False, anything else True) or text such as
        ' "True" or "1". DBNull or other text throws InvalidCastException. A row with CheckStatus
        ' 1 renders checked.
        target.Checked = CBool(container.DataItem("CheckStatus"))
    End Sub

    ''' <summary>
    ''' Item template of RptPatientBills, producing 10 cells. They are: number, request date,
    ''' patient number, name (holding the name, patient type and admit type hidden inputs), doctor,
    ''' unit, lab, ordered date, type badges, and the checkclass cell with the data-bound checkbox.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control53(ByVal ctrl As System.Web.UI.Control)
        Dim rowStart As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control54()
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(rowStart)
        Dim pickDateHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control55()
        parser.AddParsedSubObject(pickDateHidden)
        Dim patientNoLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control56()
        parser.AddParsedSubObject(patientNoLiteral)
        Dim patientNoHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control57()
        parser.AddParsedSubObject(patientNoHidden)
        Dim nameLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control58()
        parser.AddParsedSubObject(nameLiteral)
        Dim reqForHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control59()
        parser.AddParsedSubObject(reqForHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim patientTypeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control60()
        parser.AddParsedSubObject(patientTypeHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        Dim admitTypeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control61()
        parser.AddParsedSubObject(admitTypeHidden)
        Dim doctorUnitLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control62()
        parser.AddParsedSubObject(doctorUnitLiteral)
        Dim unitHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control63()
        parser.AddParsedSubObject(unitHidden)
        Dim labLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control64()
        parser.AddParsedSubObject(labLiteral)
        Dim labCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control65()
        parser.AddParsedSubObject(labCodeHidden)
        Dim orderedDateLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control66()
        parser.AddParsedSubObject(orderedDateLiteral)
        Dim orderedDateHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control67()
        parser.AddParsedSubObject(orderedDateHidden)
        Dim typeLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control68()
        parser.AddParsedSubObject(typeLiteral)
        Dim collectCheck As System.Web.UI.HtmlControls.HtmlInputCheckBox = Me.__BuildControl__control69()
        parser.AddParsedSubObject(collectCheck)
        ' Closes the checkbox cell and the row.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control70(ByVal ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' The footer closes the table.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRptPatientBills() As System.Web.UI.WebControls.Repeater
        ' Third Repeater; it shares the scrolling container with RptPendingDetails.
        Dim ctrl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        Me.RptPatientBills = ctrl
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control52))
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control53))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control70))
        ctrl.ID = "RptPatientBills"
        ' Starts invisible and sits inside DivPendingRequest, which also starts invisible, so both
        ' must be made visible before any of its rows render. A control with Visible False emits
        ' no markup at all.
        ctrl.Visible = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlDivPendingRequest() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Pending-request panel containing the date range inputs, the search and refresh buttons,
        ' the hidden clear button and two Repeaters.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.DivPendingRequest = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivPendingRequest"
        ' Visible False means no markup for this div or anything inside it. Showing it takes a
        ' server-side change followed by a re-render of UpdatePanel1, unlike PendingStatusBar,
        ' which is only hidden by style.
        ctrl.Visible = False
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' Slice 49861 + 265 = 50126, the first slice used by the IpStatusbar render method.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49861, 265, True))
        Dim fromDateText As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtFromDt()
        parser.AddParsedSubObject(fromDateText)
        ' A fixed "To" label between the two date inputs.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <span id="""" class="""" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                                font-weight: bold;"">To</span>" & vbCrLf & "                            " & vbCrLf & "                            "))
        Dim toDateText As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtToDate()
        parser.AddParsedSubObject(toDateText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim pendingSearchButton As System.Web.UI.WebControls.ImageButton = Me.__BuildControlImgPendingSearch()
        parser.AddParsedSubObject(pendingSearchButton)
        ' The refresh image is plain markup, not a server control, so it raises no server event
        ' and has no field; only client code can act on it.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <img class=""NewButton"" id=""ImgPendingRefresh"" title=""Refresh"" src=""../img/Refresh.png""" & vbCrLf & "                                style=""vertical-align: middle; position: relative; margin-left: 2%;"" />" & vbCrLf & "                            "))
        Dim clearButton As System.Web.UI.HtmlControls.HtmlInputButton = Me.__BuildControlbtnClear()
        ' btnClear comes right before the literal containing the closing h1 tag.
        parser.AddParsedSubObject(clearButton)
        ' A hidden, pre-checked plain checkbox and the scrolling container that the two Repeaters
        ' are placed in; none of these elements are server controls.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        </h1>" & vbCrLf & "                        <input type=""checkbox"" style=""display: none"" id=""chkbox"" checked="""" />" & vbCrLf & "                        <div style=""overflow-y: auto; overflow-x: none;"" class=""InnerHeight"">" & vbCrLf & "                            "))
        Dim pendingRepeater As System.Web.UI.WebControls.Repeater = Me.__BuildControlRptPendingDetails()
        parser.AddParsedSubObject(pendingRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        ' Placed after RptPendingDetails in the same container; when both are visible they render
        ' one after the other.
        Dim billsRepeater As System.Web.UI.WebControls.Repeater = Me.__BuildControlRptPatientBills()
        parser.AddParsedSubObject(billsRepeater)
        ' Closes the scrolling container.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivPendingReq() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Count box whose text starts as the literal 0. Setting InnerText or InnerHtml on the
        ' control replaces that child. The label "Pending Requests" that names it is written after
        ' it in __Render__control3.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divPendingReq = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SummaryCount")
        ctrl.ID = "divPendingReq"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                0"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivpresentreq() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Count box labelled Present Requests; it uses the same starting 0 and the same
        ' replacement rule.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divpresentreq = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SummaryCount")
        ctrl.ID = "divpresentreq"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                0"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivHpReq() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Count box labelled High Priority Requests.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divHpReq = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SummaryCount")
        ctrl.ID = "divHpReq"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                0"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivvvipReq() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Count box labelled VVIP Requests.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divvvipReq = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SummaryCount")
        ctrl.ID = "divvvipReq"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                0"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivvipReq() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Count box labelled VIP Requests.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divvipReq = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SummaryCount")
        ctrl.ID = "divvipReq"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                0"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivopReq() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Count box labelled OP Requests.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divopReq = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SummaryCount")
        ctrl.ID = "divopReq"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                0"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivipReq() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Count box labelled IP Requests.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divipReq = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SummaryCount")
        ctrl.ID = "divipReq"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                0"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivinhReq() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Count box labelled Inhouse Requests.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divinhReq = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SummaryCount")
        ctrl.ID = "divinhReq"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                0"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivtotReq() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Last count box in the summary row. The text written after it comes from the resource
        ' slice at offset 55300 rather than from a literal label.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divtotReq = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SummaryCount")
        ctrl.ID = "divtotReq"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                0"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlradall() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        ' First of 11 radios that all take the group name radsearch; they are spread over
        ' IpStatusbar, the High Priority legend and PendingStatusBar. All share one naming
        ' container and so form one browser group, in which checking any one unchecks the rest.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.radall = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ' With no Value set, a radio's value is its ID. Choosing radpresent therefore posts
        ' radsearch=radpresent, and on postback only the radio whose ID matches comes back
        ' Checked.
        ctrl.Name = "radsearch"
        ctrl.ID = "radall"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        ' The radio itself is hidden by inline style, so selecting it relies on its label or on
        ' script.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                            display: none;")
        ' Starts checked. RdpendingAll also starts checked in the same group and is rendered later
        ' in the page.
        ctrl.Checked = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlradpresent() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        ' radpresent belongs to the same group and starts unchecked.
        Me.radpresent = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radsearch"
        ctrl.ID = "radpresent"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                            display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlradpending() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        ' radpending belongs to the same group; its label is written by __RenderIpStatusbar.
        Me.radpending = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radsearch"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        ctrl.ID = "radpending"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                            display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlIpStatusbar() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ' Status bar for the main list. Its three radios are added with no literals between them
        ' because __RenderIpStatusbar writes all the surrounding markup and refers to them by
        ' index 0, 1 and 2.
        Me.IpStatusbar = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "IpStatusbar"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%;")
        Dim allRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlradall()
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(allRadio)
        Dim presentRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlradpresent()
        parser.AddParsedSubObject(presentRadio)
        Dim pendingRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlradpending()
        parser.AddParsedSubObject(pendingRadio)
        ' The render delegate replaces default child rendering, so the three radios appear only
        ' where __RenderIpStatusbar renders them.
        ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__RenderIpStatusbar))
        Return ctrl
    End Function

    ''' <summary>
    ''' Renders the status bar: resource text and literals around radall, radpresent and radpending,
    ''' with the Dur value and today's date placed between them.
    ''' </summary>
    Private Sub __RenderIpStatusbar(ByVal writer As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        ' Opens a Legend div ahead of the first radio.
        writer.Write(vbCrLf & "                    <div class=""Legend "">" & vbCrLf & "                        ")
        ' Controls(0) is radall, the first child added in __BuildControlIpStatusbar; reordering
        ' those adds changes which radio appears here.
        parameterContainer.Controls(0).RenderControl(writer)
        ' Slice 50126 + 256 = 50382, the next slice.
        Me.WriteUTF8ResourceString(writer, 50126, 256, True)
        ' Dur is written as is and is directly followed by ' Hours">', so its text ends up at the
        ' end of a quoted attribute value, just before the word Hours.
        writer.Write(Dur)
        writer.Write(" Hours"">" & vbCrLf & "                        ")
        ' Controls(1) is radpresent.
        parameterContainer.Controls(1).RenderControl(writer)
        ' Slice 50382 + 260 = 50642, the first slice used by PendingStatusBar.
        Me.WriteUTF8ResourceString(writer, 50382, 260, True)
        ' MMM gives the current culture's abbreviated month name and the hyphens stay literal. The
        ' text is followed by a space and the closing quote of the same attribute.
        writer.Write(System.DateTime.Today.ToString("dd-MMM-yyyy"))
        writer.Write(" "">" & vbCrLf & "                        ")
        ' Controls(2) is radpending.
        parameterContainer.Controls(2).RenderControl(writer)
        ' The for value must match radpending's rendered client ID. Changing the placeholder name,
        ' the radio ID or how client IDs are formed breaks the link between label and radio.
        writer.Write(vbCrLf & "                        <label for=""DoctorContentPlaceHolder_radpending"" style=""vertical-align: middle"">" & vbCrLf & "                            Pending</label>" & vbCrLf & "                    ")
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlradinhp() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        ' radinhp is in group radsearch; __Render__control3 places it inside the High Priority
        ' legend div.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.radinhp = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radsearch"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        ctrl.ID = "radinhp"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                            display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtSave() As System.Web.UI.WebControls.Button
        ' Save button inside UpdatePanel1, so its postback is asynchronous. The skin is applied
        ' first, so the Text, CssClass and style set below win over skin values.
        Dim ctrl As System.Web.UI.WebControls.Button = New System.Web.UI.WebControls.Button()
        Me.btSave = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btSave"
        ' The text shows the Alt+S hint that matches AccessKey S below.
        ctrl.Text = "Save [Alt + S]"
        ctrl.CssClass = "NewButton"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "float: right; margin-top: 3px; margin-right: 21%;")
        ctrl.AccessKey = "S"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRdpendingAll() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        ' First radio of the pending status bar, in the same radsearch group as radall.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.RdpendingAll = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radsearch"
        ctrl.ID = "RdpendingAll"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                            display: none;")
        ' Also starts checked. Both this radio and radall carry the checked attribute, but a
        ' browser keeps only one radio per group checked; this one comes later in the page, so it
        ' ends up checked on first load.
        ctrl.Checked = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRdpendingOp() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        ' Pending-bar radio for OP; the line break inside its style value is insignificant.
        Me.RdpendingOp = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radsearch"
        ctrl.ID = "RdpendingOp"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                                display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRdpendingInhouse() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        ' Pending-bar radio for inhouse requests.
        Me.RdpendingInhouse = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radsearch"
        ctrl.ID = "RdpendingInhouse"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                            display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRdPendingIp() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        ' Pending-bar radio for IP.
        Me.RdPendingIp = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radsearch"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        ctrl.ID = "RdPendingIp"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                                display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlradpendingHp() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        ' High priority radio, with its label and the HPCount span written right after it.
        Me.radpendingHp = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radsearch"
        ctrl.ID = "radpendingHp"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                                display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlHPCount() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        ' Empty span with class Datacount; nothing is added to it here.
        Me.HPCount = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Datacount")
        ctrl.ID = "HPCount"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlradpendinvvip() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        ' VVIP radio in the pending bar.
        Me.radpendinvvip = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radsearch"
        ctrl.ID = "radpendinvvip"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                                display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlVVIPCount() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        ' VVIP count span, empty when built; its inline style differs from VIPCount only in the
        ' left margin (17px against 12px).
        Me.VVIPCount = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Datacount")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-top: -4px; margin-left: 17px;" & vbCrLf & "                                    padding-left: 3px;")
        ctrl.ID = "VVIPCount"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlradpendingvip() As System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputRadioButton = New System.Web.UI.HtmlControls.HtmlInputRadioButton()
        ' VIP radio in the pending bar.
        Me.radpendingvip = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.Name = "radsearch"
        ctrl.ID = "radpendingvip"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "radclass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;" & vbCrLf & "                                display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlVIPCount() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        ' VIP count span with a 12px left margin.
        Me.VIPCount = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Datacount")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-top: -4px; margin-left: 12px;" & vbCrLf & "                                    padding-left: 3px;")
        ctrl.ID = "VIPCount"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlPendingStatusBar() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ' Pending status bar. display:none hides it by style only, so it is rendered and client
        ' code can reveal it without a postback, unlike the Visible False pending panel.
        Me.PendingStatusBar = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "PendingStatusBar"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%; display: none")
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' Opens a Legend div that holds the radios, labels and count spans that follow.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <div class=""Legend "">" & vbCrLf & "                        "))
        Dim pendingAllRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlRdpendingAll()
        parser.AddParsedSubObject(pendingAllRadio)
        ' Slice 50642 + 489 = 51131, the next slice.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(50642, 489, True))
        Dim pendingOpRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlRdpendingOp()
        parser.AddParsedSubObject(pendingOpRadio)
        ' Slice 51131 + 316 = 51447.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51131, 316, True))
        Dim pendingInhouseRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlRdpendingInhouse()
        parser.AddParsedSubObject(pendingInhouseRadio)
        ' Slice 51447 + 497 = 51944.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51447, 497, True))
        Dim pendingIpRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlRdPendingIp()
        parser.AddParsedSubObject(pendingIpRadio)
        ' Slice 51944 + 609 = 52553.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51944, 609, True))
        Dim pendingHpRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlradpendingHp()
        parser.AddParsedSubObject(pendingHpRadio)
        ' Label for radpendingHp; its for value must match the radio's rendered client ID.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <label for=""DoctorContentPlaceHolder_radpendingHp"" style=""vertical-align: middle"">" & vbCrLf & "                                <b>HP</b></label>"))
        Dim highPriorityCountSpan As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlHPCount()
        parser.AddParsedSubObject(highPriorityCountSpan)
        ' Slice 52553 + 421 = 52974.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52553, 421, True))
        Dim pendingVvipRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlradpendinvvip()
        parser.AddParsedSubObject(pendingVvipRadio)
        ' Label for radpendinvvip that shows the VVIP image; its for value must match that radio's
        ' client ID.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <label for=""DoctorContentPlaceHolder_radpendinvvip"" style=""vertical-align: middle"">" & vbCrLf & "                                <img src='../Img/vvip.png' style='float: right;' alt='VVIP' title='VVIP' /></label>"))
        Dim vvipCountSpan As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlVVIPCount()
        parser.AddParsedSubObject(vvipCountSpan)
        ' Slice 52974 + 400 = 53374, the first slice written by __Render__control3.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52974, 400, True))
        Dim pendingVipRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlradpendingvip()
        parser.AddParsedSubObject(pendingVipRadio)
        ' Label for radpendingvip that shows the VIP image.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <label for=""DoctorContentPlaceHolder_radpendingvip"" style=""vertical-align: middle"">" & vbCrLf & "                                <img src='../Img/vip.png' style='float: right;' alt='VIP' title='VIP' /></label>"))
        Dim vipCountSpan As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlVIPCount()
        parser.AddParsedSubObject(vipCountSpan)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnFilter() As System.Web.UI.WebControls.Button
        Dim ctrl As System.Web.UI.WebControls.Button = New System.Web.UI.WebControls.Button()
        ' Hidden button with placeholder text. Because it is inside UpdatePanel1, any postback it
        ' raises is asynchronous.
        Me.btnFilter = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnFilter"
        ctrl.Text = "Dummy"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "display: none")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidPatNo() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ' hidPatNo is a page-level hidden field, separate from the per-row hidpatno inputs inside
        ' the Repeaters.
        Me.hidPatNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPatNo"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidPkCode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ' hidPkCode is a page-level hidden field, separate from the per-row hidPackageCode inputs.
        Me.hidPkCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPkCode"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidTabParam() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ' Page-level hidden field with no starting value; its value round-trips through postback.
        Me.hidTabParam = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTabParam"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhdnWhetherAll() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ' Page-level hidden field with no starting value; its value round-trips through postback.
        Me.hdnWhetherAll = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnWhetherAll"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtniP() As System.Web.UI.WebControls.Button
        Dim ctrl As System.Web.UI.WebControls.Button = New System.Web.UI.WebControls.Button()
        ' Second hidden button, set up the same way as btnFilter.
        Me.btniP = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btniP"
        ctrl.Text = "Dummy"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "display: none")
        Return ctrl
    End Function

    ''' <summary>
    ''' Content of UpdatePanel1. It adds 23 children, and __Render__control3 renders them by index 0
    ''' to 22 in exactly this order. Adding, removing or moving a child here shifts the index of
    ''' every later child in that method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control3(ByVal ctrl As System.Web.UI.Control)
        Dim pageTypeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidPageType()
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(pageTypeHidden)
        Dim reqTypeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidReqType()
        parser.AddParsedSubObject(reqTypeHidden)
        ' DivMainCont is child 2.
        Dim mainContent As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlDivMainCont()
        parser.AddParsedSubObject(mainContent)
        ' DivPendingRequest is child 3.
        Dim pendingRequestDiv As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlDivPendingRequest()
        parser.AddParsedSubObject(pendingRequestDiv)
        ' The count boxes are children 4 to 12; in the render method each is followed by its
        ' label.
        Dim pendingReqCount As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivPendingReq()
        parser.AddParsedSubObject(pendingReqCount)
        Dim presentReqCount As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivpresentreq()
        parser.AddParsedSubObject(presentReqCount)
        Dim highPriorityReqCount As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivHpReq()
        parser.AddParsedSubObject(highPriorityReqCount)
        Dim vvipReqCount As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivvvipReq()
        parser.AddParsedSubObject(vvipReqCount)
        Dim vipReqCount As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivvipReq()
        parser.AddParsedSubObject(vipReqCount)
        Dim opReqCount As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivopReq()
        parser.AddParsedSubObject(opReqCount)
        Dim ipReqCount As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivipReq()
        parser.AddParsedSubObject(ipReqCount)
        Dim inhouseReqCount As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivinhReq()
        parser.AddParsedSubObject(inhouseReqCount)
        Dim totalReqCount As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivtotReq()
        parser.AddParsedSubObject(totalReqCount)
        ' IpStatusbar is child 13, radinhp is child 14 and btSave is child 15.
        Dim ipStatus As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlIpStatusbar()
        parser.AddParsedSubObject(ipStatus)
        Dim highPriorityRadio As System.Web.UI.HtmlControls.HtmlInputRadioButton = Me.__BuildControlradinhp()
        parser.AddParsedSubObject(highPriorityRadio)
        Dim saveButton As System.Web.UI.WebControls.Button = Me.__BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        ' PendingStatusBar is child 16; children 17 to 22 are the hidden buttons and page-level
        ' hidden fields.
        Dim pendingStatus As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlPendingStatusBar()
        parser.AddParsedSubObject(pendingStatus)
        Dim filterButton As System.Web.UI.WebControls.Button = Me.__BuildControlbtnFilter()
        parser.AddParsedSubObject(filterButton)
        Dim patientNoHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidPatNo()
        parser.AddParsedSubObject(patientNoHidden)
        Dim packageCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidPkCode()
        parser.AddParsedSubObject(packageCodeHidden)
        Dim tabParamHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidTabParam()
        parser.AddParsedSubObject(tabParamHidden)
        Dim whetherAllHidden As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnWhetherAll()
        parser.AddParsedSubObject(whetherAllHidden)
        Dim ipButton As System.Web.UI.WebControls.Button = Me.__BuildControlbtniP()
        parser.AddParsedSubObject(ipButton)
        ' The render delegate replaces default child rendering; all markup between the children
        ' lives in __Render__control3.
        ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control3))
    End Sub

    ''' <summary>
    ''' Writes UpdatePanel1's content: fixed markup and resource slices, with the 23 children
    ''' rendered by index in build order.
    ''' </summary>
    Private Sub __Render__control3(ByVal writer As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        writer.Write(vbCrLf & "            ")
        ' Index 0 is hidPageType and index 1 is hidReqType.
        parameterContainer.Controls(0).RenderControl(writer)
        writer.Write(vbCrLf & "            ")
        parameterContainer.Controls(1).RenderControl(writer)
        ' Slice 53374 + 1176 = 54550, the next slice.
        Me.WriteUTF8ResourceString(writer, 53374, 1176, True)
        ' In a custom format the slash stands for the current culture's date separator, so a
        ' culture using dots yields dd.MM.yyyy. The text is then closed with a single quote,
        ' placing it in a single-quoted attribute.
        writer.Write(System.DateTime.Today.ToString("dd/MM/yyyy"))
        writer.Write("' />" & vbCrLf & "            </div>" & vbCrLf & "            <div id=""DivContent"" style="""">" & vbCrLf & "                <div id='DivDashBoardIP' class='LGShadow Heightclass'>" & vbCrLf & "                    ")
        ' DivMainCont and DivPendingRequest render one after the other inside the DivDashBoardIP
        ' div opened just before.
        parameterContainer.Controls(2).RenderControl(writer)
        writer.Write(vbCrLf & "                    ")
        parameterContainer.Controls(3).RenderControl(writer)
        ' Slice 54550 + 750 = 55300.
        Me.WriteUTF8ResourceString(writer, 54550, 750, True)
        ' Index 4 is divPendingReq. Each count box is followed by its SummaryNote label and the
        ' start of the next SummaryMain box.
        parameterContainer.Controls(4).RenderControl(writer)
        writer.Write(vbCrLf & "                            <div class='SummaryNote'>" & vbCrLf & "                                Pending Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain'>" & vbCrLf & "                            ")
        ' Index 5 is divpresentreq, labelled Present Requests.
        parameterContainer.Controls(5).RenderControl(writer)
        writer.Write(vbCrLf & "                            <div class='SummaryNote'>" & vbCrLf & "                                Present Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain'>" & vbCrLf & "                            ")
        ' Index 6 is divHpReq, labelled High Priority Requests.
        parameterContainer.Controls(6).RenderControl(writer)
        writer.Write(vbCrLf & "                            <div class='SummaryNote'>" & vbCrLf & "                                High Priority Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain'>" & vbCrLf & "                            ")
        ' Index 7 is divvvipReq, labelled VVIP Requests.
        parameterContainer.Controls(7).RenderControl(writer)
        writer.Write(vbCrLf & "                            <div class='SummaryNote'>" & vbCrLf & "                                VVIP Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain'>" & vbCrLf & "                            ")
        ' Index 8 is divvipReq, labelled VIP Requests.
        parameterContainer.Controls(8).RenderControl(writer)
        writer.Write(vbCrLf & "                            <div class='SummaryNote'>" & vbCrLf & "                                VIP Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain'>" & vbCrLf & "                            ")
        ' Index 9 is divopReq, labelled OP Requests.
        parameterContainer.Controls(9).RenderControl(writer)
        writer.Write(vbCrLf & "                            <div class='SummaryNote'>" & vbCrLf & "                                OP Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain'>" & vbCrLf & "                            ")
        ' Index 10 is divipReq, labelled IP Requests.
        parameterContainer.Controls(10).RenderControl(writer)
        writer.Write(vbCrLf & "                            <div class='SummaryNote'>" & vbCrLf & "                                IP Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain'>" & vbCrLf & "                            ")
        ' Index 11 is divinhReq, labelled Inhouse Requests.
        parameterContainer.Controls(11).RenderControl(writer)
        writer.Write(vbCrLf & "                            <div class='SummaryNote'>" & vbCrLf & "                                Inhouse Requests</div>" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class='SummaryMain'>" & vbCrLf & "                            ")
        ' Index 12 is divtotReq; the text after it comes from the resource slice rather than a
        ' literal label.
        parameterContainer.Controls(12).RenderControl(writer)
        ' Slice 55300 + 366 = 55666.
        Me.WriteUTF8ResourceString(writer, 55300, 366, True)
        ' Index 13 is IpStatusbar.
        parameterContainer.Controls(13).RenderControl(writer)
        writer.Write(vbCrLf & "                    <div class=""Legend  Priority"" title=""High Priority Request"">" & vbCrLf & "                        ")
        ' Index 14 is radinhp, placed inside the High Priority legend div.
        parameterContainer.Controls(14).RenderControl(writer)
        ' Slice 55666 + 1502 = 57168, the end of the slices used in this class.
        Me.WriteUTF8ResourceString(writer, 55666, 1502, True)
        ' Index 15 is btSave.
        parameterContainer.Controls(15).RenderControl(writer)
        writer.Write(vbCrLf & "                </div>" & vbCrLf & "                ")
        ' Index 16 is PendingStatusBar.
        parameterContainer.Controls(16).RenderControl(writer)
        writer.Write(vbCrLf & "            </div>" & vbCrLf & "            ")
        ' Indices 17 to 22 are btnFilter, hidPatNo, hidPkCode, hidTabParam, hdnWhetherAll and
        ' btniP, each written on its own line.
        parameterContainer.Controls(17).RenderControl(writer)
        writer.Write(vbCrLf & "            ")
        parameterContainer.Controls(18).RenderControl(writer)
        writer.Write(vbCrLf & "            ")
        parameterContainer.Controls(19).RenderControl(writer)
        writer.Write(vbCrLf & "            ")
        parameterContainer.Controls(20).RenderControl(writer)
        writer.Write(vbCrLf & "            ")
        parameterContainer.Controls(21).RenderControl(writer)
        writer.Write(vbCrLf & "            ")
        parameterContainer.Controls(22).RenderControl(writer)
        writer.Write(vbCrLf & "            </span>" & vbCrLf & "        ")
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control72() As System.Web.UI.AsyncPostBackTrigger
        ' The trigger names btnClear by ID as a plain string. Renaming the button requires
        ' changing this string too, or the panel throws when it looks up the control.
        Dim trigger As System.Web.UI.AsyncPostBackTrigger = New System.Web.UI.AsyncPostBackTrigger()
        trigger.ControlID = "btnClear"
        ' ServerClick is the HtmlInputButton server event; the trigger makes a postback that
        ' raises it refresh UpdatePanel1 asynchronously.
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control71(ByVal triggers As System.Web.UI.UpdatePanelTriggerCollection)
        ' This is the only trigger added to the panel.
        Dim clearTrigger As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control72()
        triggers.Add(clearTrigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlUpdatePanel1() As System.Web.UI.UpdatePanel
        ' UpdatePanel with default settings: it updates on every asynchronous postback. It treats
        ' postbacks from controls inside it, such as imgsearch, btSave and the hidden buttons, as
        ' asynchronous.
        Dim ctrl As System.Web.UI.UpdatePanel = New System.Web.UI.UpdatePanel()
        Me.UpdatePanel1 = ctrl
        ctrl.TemplateControl = Me
        ' The content template builds through __BuildControl__control3, so the panel's whole body
        ' is created when the template is instantiated.
        ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        ctrl.ID = "UpdatePanel1"
        ' Triggers are added while the panel is built, before it initialises and resolves trigger
        ' control IDs.
        Me.__BuildControl__control71(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the DoctorContentPlaceHolder region: the progress message first, then UpdatePanel1,
    ''' separated by whitespace literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControlContent2(ByVal ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        Dim loadMessage As System.Web.UI.UpdateProgress = Me.__BuildControldivLoadMessage()
        parser.AddParsedSubObject(loadMessage)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        Dim panel As System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Builds the page itself: it sets the master page and culture, registers two content
    ''' templates, and adds whitespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControlTree(ByVal ctrl As labresult_labresulthome_aspx)
        ' Set during FrameworkInitialize, before PreInit, so page code can still replace the
        ' master page in PreInit.
        ctrl.MasterPageFile = "~/LabResult/LabResultHome.master"
        ' Runs before any control is created, so a culture set here is already current when the
        ' data-bound handlers convert values with CultureInfo.CurrentCulture.
        Me.InitializeCulture()
        ' The names must match ContentPlaceHolder IDs in the master page; a name the master does
        ' not contain raises an HttpException when the master is applied.
        Me.AddContentTemplate("MasterHead", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        ' This placeholder name is also the prefix in label for values such as
        ' DoctorContentPlaceHolder_radpending.
        Me.AddContentTemplate("DoctorContentPlaceHolder", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' Only whitespace literals sit outside the content regions, since a page with a master
        ' page accepts nothing else there.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Protected Overrides Sub FrameworkInitialize()
        ' Base initialisation runs first.
        MyBase.FrameworkInitialize()
        ' Points this instance at the shared resource before the tree is built, because the
        ' resource-based literals created during the build read from it.
        Me.SetStringResourcePointer(__stringResource, 0)
        ' Builds every control, which must happen after the resource pointer is set.
        Me.__BuildControlTree(Me)
        ' Registers the eight files listed in the constructor as this page's dependencies.
        AddWrappedFileDependencies(__fileDependencies)
        ' Marks Form, QueryString and Cookies for validation on their next read. Later reads, such
        ' as Request("App") during rendering, then throw HttpRequestValidationException for input
        ' that request validation rejects.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' A fixed per-type value that the page framework uses to identify this page class.
        Return -1418188874
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Runs the standard page lifecycle through the base class.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
