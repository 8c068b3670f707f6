Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.IO
Imports System.Data
Imports System.Web
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Web.Services

''' <summary>
''' Code-behind for a lab screen that shows one of two work lists, depending on the user's menu
''' rights. The IP sample-collection list binds to RptItemDetails. The pending-requisition list
''' binds to RptPendingDetails and to the per-patient RptPatientBills view. Each list has counter
''' boxes, filters driven by radio buttons, and client scripts registered through GenFunction.
''' </summary>
Public Class LR_LabResultHome
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared helper for this page. It is used for the session check, for registering client
    ''' scripts, for logging exceptions and for date conversion in every handler below.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Set on every request in Page_Load to the hospital duration divided by 60. It is Public, so
    ''' other page code can read it.
    ''' </summary>
    Public Dur As String
    ''' <summary>
    ''' Raw duration in minutes, taken with Val, so an empty duration gives "0". It is the boundary
    ''' between the "Present" and "Pending" TIMEINDICATION filters. Page_Load sets it before any
    ''' postback event handler runs, so the handlers can rely on it.
    ''' </summary>
    Public Durinmin As String
    ''' <summary>
    ''' Per-request value only and never persisted. Each handler rebuilds it from the radio buttons
    ''' before use, and the IP filter type that must survive postbacks is kept in hidReqType
    ''' instead.
    ''' </summary>
    Dim StrType As String
    ''' <summary>
    ''' Decides which list the page shows and loads it on first request. On every request it
    ''' refreshes the duration values the filters depend on and registers the layout scripts.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before anything reads Session, which every data call below depends on for HoCode,
        ' UserCode and OutletCode.
        _genFun.CheckSession()
        Try
            ' Makes the master page's DivSampleColSelection visible. If the master lacks that
            ' control, FindControl returns Nothing, the exception is logged in the Catch, and the
            ' rest of the load is skipped.
            CType(Master.FindControl("DivSampleColSelection"), HtmlGenericControl).Style.Remove("display")
            If Not IsPostBack Then

                'Getting role permissions-- Start
                Dim DtRoleType As DataTable = New MenuBLL().GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "LR", "S", "")
                ' A Nothing or empty menu table leaves hidPageType unchanged, so the page falls
                ' back to whatever value the hidden field already holds.
                If Not IsNothing(DtRoleType) Then
                    If DtRoleType.Rows.Count > 0 Then
                        ' Counts menu rows granting the IP collection list; a count above zero
                        ' selects page type "I".
                        Dim IpSampleCollection = DtRoleType.Select("[CMENU_UNIQUEID]='IPCOLLECTION_PENDING_LIST'").Count
                        If IpSampleCollection > 0 Then
                            hidPageType.Value = "I"
                        End If
                        Dim RdPendingList = DtRoleType.Select("[CMENU_UNIQUEID]='PENDING_REQUISITION_LIST'").Count
                        ' Page type "P" is chosen only when the IP collection right is absent, so
                        ' a user holding both rights always gets the IP collection list.
                        If RdPendingList > 0 AndAlso IpSampleCollection = 0 Then
                            hidPageType.Value = "P"
                        End If
                    End If
                End If
                'Getting role permissions-- End

                If Len(hdnNSCode.Value) = 0 Then FillNursingStations()
                ' On first load only, a client script clicks the OK button of the nursing-station
                ' popup built by FillNursingStations.
                _genFun.RunScript(Me, "$('#btnNurseOk').click();", True)
            End If

            ' Fetched on postbacks too, because Dur and Durinmin are plain fields and are lost
            ' between requests.
            Dur = New LabResultBLL().GetHospitalDuration(Session("HoCode"))
            Durinmin = Val(Dur)
            If Dur <> "" Then
                ' VB's "/" is floating division, so a duration of "90" minutes makes Durinmin "90"
                ' and Dur the string form of 1.5. An empty duration skips this step and leaves Dur
                ' empty.
                Dur = (CInt(Dur) / 60)
            End If
            If Not IsPostBack Then
                ' Default date range is today back to today minus the back-days parameter. For
                ' example, a parameter of 3 puts From three days before To. Both dates are written
                ' in dd/MM/yyyy with the invariant culture, the format the pending handlers parse.
                Dim DaysBackPrm As Integer = New LabResultBLL().GetLabBackdaysParameter(Session("HoCode").ToString())
                txtToDate.Value = Date.Now.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                txtFromDt.Value = Date.Now.Date.AddDays(-DaysBackPrm).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                ' First-load dispatch. Type "I" loads the collection list directly, while type "P"
                ' goes through btniP_Click, which also sets panel visibility.
                Select Case hidPageType.Value
                    Case "I"
                        ' Radio buttons are tested in a fixed order, so the first checked one
                        ' wins, and "All" applies when none is checked.
                        If radpresent.Checked = True Then
                            StrType = "Present"
                        ElseIf radpending.Checked = True Then
                            StrType = "Pending"
                        ElseIf radinhp.Checked = True Then
                            StrType = "HP"
                        Else
                            StrType = "All"
                        End If
                        ' Stored in a hidden field so later postbacks (save, btniP) reapply the
                        ' same filter even though StrType is not kept.
                        hidReqType.Value = StrType
                        LoadIpSampleCollectionPendingList(StrType)
                    Case "P"
                        If RdPendingIp.Checked = True Then
                            StrType = "IP"
                        ElseIf RdpendingOp.Checked = True Then
                            StrType = "OP"
                        ElseIf RdpendingInhouse.Checked = True Then
                            StrType = "Inhouse"
                        ElseIf radpendingHp.Checked = True Then
                            StrType = "HP"
                        ElseIf radpendinvvip.Checked = True Then
                            StrType = "VVIP"
                        ElseIf radpendingvip.Checked = True Then
                            StrType = "VIP"
                        Else
                            StrType = "All"
                        End If
                        ' btniP_Click reads the pending radio buttons itself and ignores the
                        ' sender and arguments, so it can be called here with Nothing.
                        btniP_Click(Nothing, Nothing)
                End Select
            Else
                ' On postbacks only, re-registers the sizing scripts for the rebuilt page.
                _genFun.RunScript(Me, "SetInnerHeight();SetHeight();", False)
            End If

            ' For page type "P", the pending list is rebuilt from the date fields and radios on
            ' every request. It runs before any control event handler, so
            ' ViewState("PendingTable") is already fresh when btnFilter_Click reads it.
            If hidPageType.Value = "P" Then
                btniP_Click(Nothing, Nothing)
            End If
            ' Registered on every request, so the picker, button colours and cell click handlers
            ' are re-attached after each postback.
            _genFun.RunScript(Me, "DrawPicker();", False)
            _genFun.RunScript(Me, "SetButtonColor();", False)
            _genFun.RunScript(Me, "Clicktd();", False)
        Catch ex As Exception
            ' Any failure in the load is only written to the log file; nothing is shown to the
            ' user and the page renders with whatever was bound before the error.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#Region "Load Nurse Stations"
    ''' <summary>
    ''' Builds the nursing-station selection popup as raw HTML inside divNurseStationSel. Each
    ''' station is listed sorted by description, and its checkbox is ticked from the quoted code
    ''' list held in hdnNSCode.
    ''' </summary>
    Sub FillNursingStations()
        Dim DtNursingStations As DataTable
        Dim strHtml As String
        Dim str_selected_cls As String
        Dim chk As String
        strHtml = ""
        str_selected_cls = ""
        chk = ""
        ' Running counter that gives each station checkbox a distinct id, chkProcedure1,
        ' chkProcedure2 and so on, in sorted order.
        Dim h As Integer = 0

        DtNursingStations = New LabResultBLL().GetNursingStationList("", Session("HoCode").ToString())
        ' With no stations, the popup is emptied and hidden by script, so there is no OK button
        ' for Page_Load's scripted click to find.
        If DtNursingStations.Rows.Count > 0 Then
            strHtml = "<ul style='padding:0px;margin-top:0px;min-width:230px !important'><span style='line-height: 18px;margin-left:0px;width:100%;box-sizing:border-box;margin-top: 0px;' class='DocSelTitle'><input type='checkbox' id='ChkAll' runat='server' style='float: left;margin-right: 19px;left:6px;top:2px'/>Change Nursing Stations</span> <img id='imgNurseClose' src='../Img/whiteclose.png' title='Close' class='BoxClose' style='background: rgb(100, 93, 93);opacity: unset;width: 14px;background: rgb(211, 71, 27);top:6px; height: 14px;padding:3px;margin-right: 0px;margin-top:18px;'>"

            strHtml += "<div style='width:100%;box-sizing:border-box;max-height:265px;margin-bottom:5px;overflow-y:auto'>"
            ' An empty filter with "NSC_DESC" as sort returns every station ordered by
            ' description.
            For Each drs As DataRow In DtNursingStations.Select("", "NSC_DESC")
                If hdnNSCode.Value <> "" Then
                    ' hdnNSCode holds quoted codes such as 'N1','N3'. Wrapping the code in quotes
                    ' before Contains means N1 does not also match N10.
                    If hdnNSCode.Value.Contains("'" & drs("NS_CODE").ToString() & "'") Then
                        str_selected_cls = " class='Active' "
                        chk = " checked='checked' "
                    Else
                        str_selected_cls = ""
                        chk = ""
                    End If
                Else
                    ' When no selection is stored yet, every station starts checked and marked
                    ' Active.
                    str_selected_cls = " class='Active' "
                    chk = " checked='checked' "
                End If

                h = h + 1

                ' Each item carries its code in data-Nscode for client script. The description is
                ' trimmed and proper-cased, so "WARD ONE" shows as "Ward One".
                strHtml = strHtml + "<li data-Nscode=" & drs("NS_CODE") & "><a style='width:100% !important;box-sizing:border-box;height:30px;' href='#' " & str_selected_cls & "><input type='checkbox' " & chk & " id=chkProcedure" & h.ToString & " style='float: left;margin-right: 19px;top: 3px;'/>" & Trim(StrConv(Trim(drs("NSC_DESC")), VbStrConv.ProperCase)) & "</a></li>"
            Next
            strHtml += "</ul>"

            strHtml += "<div style='width:100%;box-sizing:border-box;text-align:center;background-color: #f1f1f1;'>"

            ' This OK button is the element Page_Load clicks by script on first load.
            strHtml += "<input type='button' class='NewButton' id='btnNurseOk' value='OK' runat='server' style='width: 55px;margin-left: 0px !important;margin-top: 5px;margin-bottom: 5px;'/>"
            strHtml += "<input type='button' class='NewButton' id='btnNurseClose' value='Cancel' runat='server' style='width: 55px;margin-left: 4px' />"
            strHtml += "</div>"
            ' The whole popup is replaced on each call, so checked states always reflect the
            ' current hdnNSCode.
            divNurseStationSel.InnerHtml = strHtml


        Else
            divNurseStationSel.InnerHtml = ""
            _genFun.RunScript(Me, "$('#divNurseStationSel').hide();", True)
        End If
    End Sub
#End Region
#Region "Open Tablets on click of PendingIp,PendingOp,Inhouse,Hp,Vip/Vvip Buttons"
    ''' <summary>
    ''' Shows the panel and status bar for the current page type and loads its list. Type "I" reuses
    ''' the filter stored in hidReqType; type "P" queries pending requests for the date range in the
    ''' text boxes. Any other page type leaves the panels untouched.
    ''' </summary>
    Protected Sub btniP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btniP.Click
        Select Case hidPageType.Value
            Case "I"
                DivMainCont.Visible = True
                DivPendingRequest.Visible = False
                IpStatusbar.Style.Remove("display")
                PendingStatusBar.Style.Add("display", "none")
                'Start of load ip sample collection pending list
                LoadIpSampleCollectionPendingList(hidReqType.Value)
            ' The pending panel replaces the collection panel; the status bars are switched by
            ' their CSS display style rather than server visibility.
            Case "P"
                DivMainCont.Visible = False
                DivPendingRequest.Visible = True
                IpStatusbar.Style.Add("display", "none")
                PendingStatusBar.Style.Remove("display")
                ' Same radio precedence as Page_Load: the first checked button decides the filter,
                ' and "All" is the fallback.
                If RdPendingIp.Checked = True Then
                    StrType = "IP"
                ElseIf RdpendingOp.Checked = True Then
                    StrType = "OP"
                ElseIf RdpendingInhouse.Checked = True Then
                    StrType = "Inhouse"
                ElseIf radpendingHp.Checked = True Then
                    StrType = "HP"
                ElseIf radpendinvvip.Checked = True Then
                    StrType = "VVIP"
                ElseIf radpendingvip.Checked = True Then
                    StrType = "VIP"
                Else
                    StrType = "All"
                End If
                'Start of load Pending list region
                Dim FromDate As Date
                ' Dates are read in dd/MM/yyyy, the same format Page_Load and btnClear write into
                ' the fields.
                _genFun.ConvertToDate(txtFromDt.Value, FromDate, "dd/MM/yyyy")
                Dim ToDate As Date
                _genFun.ConvertToDate(txtToDate.Value, ToDate, "dd/MM/yyyy")

                ' OutletCode is turned into a string here, so a missing session value raises an
                ' exception that reaches the caller.
                Dim DtPending As DataTable = New LabResultBLL().GetPendingRequests(FromDate, ToDate, Session("HoCode"), Session("OutletCode").ToString())
                LoadPendingList(StrType, DtPending)

        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Reloads the full IP collection list on every call, binds the subset for the chosen filter
    ''' sorted by PRC_PRIORITY, and then refreshes the counters. The counters are always computed
    ''' from the unfiltered list, so they show totals whatever filter is active.
    ''' </summary>
    Private Sub LoadIpSampleCollectionPendingList(ByVal StrType As String)
        Dim DtRequestItems As DataTable = New LabResultBLL().GetIPSampleCollectionPendingList(Session("HoCode").ToString().Trim)
        Dim SearchExpression As String
        ' Ascending sort on PRC_PRIORITY, so 'H' priority rows come before any later letter codes.
        Dim SortExpression As String = "PRC_PRIORITY ASC"

        Select Case StrType
            Case "All"
                ' The empty case still binds the empty table, so rows from an earlier bind are
                ' cleared before the warning shows.
                If DtRequestItems.Rows.Count > 0 Then
                    RptItemDetails.DataSource = DtRequestItems.Select("", SortExpression)
                    RptItemDetails.DataBind()
                Else
                    RptItemDetails.DataSource = DtRequestItems
                    RptItemDetails.DataBind()
                    _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
                End If

            Case "Present"
                ' "Present" means TIMEINDICATION strictly between 0 and Durinmin. With Durinmin
                ' 90, a value of 45 is present, 120 is pending, and 0 or exactly 90 matches
                ' neither filter.
                SearchExpression = "[TIMEINDICATION] > 0 AND [TIMEINDICATION] < " & CInt(Durinmin) & ""
                Dim drs = DtRequestItems.Select(SearchExpression, SortExpression)
                ' DataTable.Select returns an empty array rather than Nothing when nothing
                ' matches, so the Else branch is the real no-data path.
                If Not IsNothing(drs) Then
                    If drs.Count > 0 Then
                        RptItemDetails.DataSource = drs
                        RptItemDetails.DataBind()
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
                        RptItemDetails.DataSource = drs
                        RptItemDetails.DataBind()
                    End If
                End If
            Case "Pending"
                ' "Pending" means TIMEINDICATION above Durinmin. When the duration is empty,
                ' Durinmin is 0, so every positive value counts as pending and none as present.
                SearchExpression = "[TIMEINDICATION] > " & CInt(Durinmin) & ""
                Dim drs = DtRequestItems.Select(SearchExpression, SortExpression)
                If Not IsNothing(drs) Then
                    If drs.Count > 0 Then
                        RptItemDetails.DataSource = drs
                        RptItemDetails.DataBind()
                    Else
                        RptItemDetails.DataSource = drs
                        RptItemDetails.DataBind()
                        _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
                    End If
                End If
            Case "HP"
                ' High-priority filter on PRC_PRIORITY = 'H', independent of time.
                Dim drs = DtRequestItems.Select("[PRC_PRIORITY]='H'", SortExpression)
                If Not IsNothing(drs) Then
                    If drs.Count > 0 Then
                        RptItemDetails.DataSource = drs
                        RptItemDetails.DataBind()
                    Else
                        RptItemDetails.DataSource = drs
                        RptItemDetails.DataBind()
                        _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
                    End If
                End If
            ' Unknown filter values bind every row sorted, with no warning even when the list is
            ' empty.
            Case Else
                RptItemDetails.DataSource = DtRequestItems.Select("", SortExpression)
                RptItemDetails.DataBind()
        End Select

        ' Counter boxes below use the same expressions as the filters above, applied to the whole
        ' table.
        divtotReq.InnerText = DtRequestItems.Rows.Count
        Dim presentRows = DtRequestItems.Select("[TIMEINDICATION] > 0 AND [TIMEINDICATION] < " & CInt(Durinmin) & "", SortExpression)
        divpresentreq.InnerText = presentRows.Count
        Dim pendingRows = DtRequestItems.Select("[TIMEINDICATION] > " & CInt(Durinmin) & "", SortExpression)
        divPendingReq.InnerText = pendingRows.Count
        Dim hpRows = DtRequestItems.Select("[PRC_PRIORITY]='H'", SortExpression)
        divHpReq.InnerText = hpRows.Count
        ' Patient type in this list is in column PTC_PTTYPE, while the pending list uses PTTYPE
        ' for the same 'VI' and 'VV' codes.
        Dim vipRows = DtRequestItems.Select("[PTC_PTTYPE]='VI'", SortExpression)
        divvipReq.InnerText = vipRows.Count
        ' The VIP counter box is unhidden here by removing its display style.
        divvipReq.Style.Remove("display")
        Dim vvipRows = DtRequestItems.Select("[PTC_PTTYPE]='VV'", SortExpression)
        divvvipReq.InnerText = vvipRows.Count
        _genFun.RunScript(Me, "hidCallForSample();", False)
    End Sub

#Region "Save IP Sample Collection"
    ''' <summary>
    ''' Saves sample collection for every checked row after ValidatePage passes. Each checked row
    ''' becomes one LabResultDto sent in a single SaveIPSampleCollection call, and the list is
    ''' reloaded afterwards so saved rows drop out or update.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSave.Click
        If ValidatePage() = True Then
            Try
                Dim ListLabDto As List(Of LabResultDto) = New List(Of LabResultDto)
                Dim LabDto As LabResultDto
                ' For page type "I", Page_Load does not rebind RptItemDetails on postback, so
                ' these items and their checkbox states are the rows the user saw.
                For i As Integer = 0 To RptItemDetails.Items.Count - 1
                    ' A row template without chkcollect would give Nothing here; the resulting
                    ' exception is caught and reported as a save error.
                    Dim chkcollect As HtmlInputCheckBox = RptItemDetails.Items(i).FindControl("chkcollect")
                    If chkcollect.Checked = True Then
                        LabDto = New LabResultDto
                        Dim hidReqNo As HtmlInputHidden = RptItemDetails.Items(i).FindControl("hidReqNo")
                        LabDto.RequestNo = hidReqNo.Value
                        ' Every saved row is flagged "Y"; this handler has no path that clears the
                        ' flag.
                        LabDto.SampleCollected = "Y"
                        LabDto.UserCode = Session("UserCode").ToString()
                        LabDto.MultiHospitalCode = Session("HoCode").ToString()
                        Dim hdnproccode As HtmlInputHidden = RptItemDetails.Items(i).FindControl("hdnproccode")
                        LabDto.ProcedureCode = hdnproccode.Value
                        ListLabDto.Add(LabDto)
                    End If
                Next i
                ' A False result shows the error message and leaves the list as it was, without a
                ' reload.
                If New LabResultBLL().SaveIPSampleCollection(ListLabDto) Then

                    _genFun.RunScript(Me, "ShowError('Info','Data saved successfully')", False)
                    ' Reloads with the filter kept in hidReqType, so the user stays on the same
                    ' view after saving.
                    LoadIpSampleCollectionPendingList(hidReqType.Value)
                Else
                    _genFun.RunScript(Me, "ShowError('Error','Error on save')", False)
                End If
            Catch ex As Exception
                ' Exceptions are logged and reported with the same message as a failed save, so
                ' the two cannot be told apart on screen.
                _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
                _genFun.RunScript(Me, "ShowError('Error','Error on save')", False)
            End Try
        End If

    End Sub
#End Region

#Region "Search"
#Region "Ip And Op Requests Searching"
    ''' <summary>
    ''' Searches the IP collection list by patient number, name, doctor, nursing stations, pickup
    ''' user and sample. It builds one DataTable filter expression, binds the matching rows, and
    ''' computes the counters from the matched rows only.
    ''' </summary>
    Protected Sub imgsearch_Click(ByVal sender As Object, ByVal e As ImageClickEventArgs) Handles imgsearch.Click
        Dim drs As DataRow()

        Dim DtItemDetails As DataTable = New LabResultBLL().GetIPSampleCollectionPendingList(Session("HoCode").ToString().Trim)
        ' Single quotes are doubled so a value such as O'Neil stays a valid quoted literal in the
        ' filter expression.
        Dim serpatid As String = txtserpatid.Value.Replace("'", "''")
        Dim serpatname As String = txtserpatname.Value.Replace("'", "''")
        Dim serdoctor As String = txtserdoctor.Value.Replace("'", "''")
        ' Not escaped, because it is inserted as a ready-made IN list. It must already be
        ' comma-separated quoted codes, such as 'N1','N2'.
        Dim serNStations As String = hdnNSCode.Value.Trim()
        ' A pickup value of "0" means no pickup filter.
        Dim serpick As String = selserpick.Value.Replace("'", "''")
        Dim sersample As String = hidsersample.Value.Replace("'", "''")
        Dim sersele As String = ""
        Dim Prioritysele As String = ""
        ' Only "Present" and "Pending" add a time clause. For "All", "HP" or any other value, the
        ' search ignores the selected filter type.
        Select Case hidReqType.Value
            Case "Present"
                Prioritysele = "[TIMEINDICATION] > 0 AND [TIMEINDICATION] < " & Durinmin & ""
            Case "Pending"
                Prioritysele = "[TIMEINDICATION] > " & Durinmin & ""
            Case Else
                Prioritysele = ""
        End Select
        ' Every fragment starts with the AND keyword, so fragments can be concatenated in any
        ' combination. The leading AND of the first fragment is dealt with when the expression is
        ' assembled.
        If serpatid.Trim.Length > 0 Then
            If Prioritysele.Trim.Length > 0 Then
                sersele = sersele & " AND [PT_NO] = '" & serpatid & "' "
            Else
                sersele = sersele & "AND [PT_NO] = '" & serpatid & "' "
            End If
        End If
        If serpatname.Trim.Length > 0 Then
            If Prioritysele.Trim.Length > 0 Then
                sersele = sersele & " AND [PTC_PTNAME] LIKE '%" & serpatname & "%' "
            Else
                sersele = sersele & " AND [PTC_PTNAME] LIKE '%" & serpatname & "%' "
            End If
        End If
        If serdoctor.Trim.Length > 0 Then
            If Prioritysele.Trim.Length > 0 Then
                sersele = sersele & " AND [DOC_NAME]LIKE '%" & serdoctor & "%' "
            Else
                sersele = sersele & " AND [DOC_NAME]LIKE '%" & serdoctor & "%' "
            End If
        End If
        If serNStations.Trim.Length > 0 Then
            If Prioritysele.Trim.Length > 0 Then
                sersele = sersele & " AND [NS_CODE] in (" & serNStations & ") "
            Else
                sersele = sersele & "AND [NS_CODE] in (" & serNStations & ") "
            End If
        End If
        If serpick <> "0" Then
            If Prioritysele.Trim.Length > 0 Then
                sersele = sersele & " AND [USC_PICKUPUSERCODE] = '" & serpick & "' "
            Else
                sersele = sersele & " AND [USC_PICKUPUSERCODE] = '" & serpick & "' "
            End If
        End If
        If sersample.Trim.Length > 0 Then
            If Prioritysele.Trim.Length > 0 Then
                sersele = sersele & " AND [SM_CODE] = '" & sersample & "' "
            Else
                sersele = sersele & " AND [SM_CODE] = '" & sersample & "' "
            End If
        End If

        ' Same ascending priority sort used by LoadIpSampleCollectionPendingList, so search
        ' results and normal loads order rows alike.
        Dim SortExpression As String = "PRC_PRIORITY ASC"
        ' If the source list is empty, this columnless table is what gets bound and counted below.
        Dim dtItem As New DataTable
        If DtItemDetails.Rows.Count > 0 Then
            ' A clone copies only the schema, so a search with no matches leaves an empty table
            ' with the right columns.
            dtItem = DtItemDetails.Clone
            If sersele.Trim.Length > 0 Then
                ' With a time clause, the fragments follow it directly, since they already start
                ' with AND. Without one, Remove(0, 4) drops the first four characters. For
                ' example, "AND [PT_NO] = 'X' " becomes "[PT_NO] = 'X' ", and " AND [PTC_PTNAME]
                ' ..." becomes " [PTC_PTNAME] ...". This is why every fragment begins with AND
                ' plus one space on one side.
                sersele = If(Prioritysele.Trim.Length > 0, Prioritysele & " " & sersele, sersele.Remove(0, 4))
                drs = DtItemDetails.Select(sersele, SortExpression)
                ' CopyToDataTable throws on an empty row sequence, so it is only called when
                ' something matched.
                If drs.Count > 0 Then
                    dtItem = drs.CopyToDataTable()
                End If
            ElseIf Prioritysele.Trim.Length > 0 Then
                drs = DtItemDetails.Select(Prioritysele, SortExpression)
                If drs.Count > 0 Then
                    dtItem = drs.CopyToDataTable()
                End If
            Else
                ' Safe to copy without a count check because this branch is reached only when the
                ' source table has rows.
                dtItem = DtItemDetails.Copy.Select("", SortExpression).CopyToDataTable()
            End If
        End If
        ' Unlike LoadIpSampleCollectionPendingList, these counters describe only the rows the
        ' search returned.
        If Not IsNothing(dtItem) And dtItem.Rows.Count > 0 Then

            RptItemDetails.DataSource = dtItem.Select("", SortExpression).CopyToDataTable()
            RptItemDetails.DataBind()
            divtotReq.InnerText = dtItem.Rows.Count
            Dim st As String
            st = "[TIMEINDICATION] > 0 AND [TIMEINDICATION] < " & CInt(Durinmin) & ""
            Dim presentRows = dtItem.Select(st, SortExpression)
            divpresentreq.InnerText = presentRows.Count
            st = "[TIMEINDICATION] > " & CInt(Durinmin) & ""
            Dim pendingRows = dtItem.Select(st, SortExpression)
            divPendingReq.InnerText = pendingRows.Count
            st = "[PRC_PRIORITY]='H'"
            Dim hpRows = dtItem.Select(st, SortExpression)
            divHpReq.InnerText = hpRows.Count
            st = "[PTC_PTTYPE]='VI'"
            Dim vipRows = dtItem.Select(st, SortExpression)
            divvipReq.InnerText = vipRows.Count
            st = "[PTC_PTTYPE]='VV'"
            Dim vvipRows = dtItem.Select(st, SortExpression)
            divvvipReq.InnerText = vvipRows.Count
            _genFun.RunScript(Me, "hidCallForSample();", False)
        Else
            ' No matches: the empty result is bound and every counter is reset to 0.
            _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
            RptItemDetails.DataSource = dtItem
            RptItemDetails.DataBind()
            divtotReq.InnerText = 0
            divpresentreq.InnerText = 0
            divPendingReq.InnerText = 0
            divHpReq.InnerText = 0
            divvipReq.InnerText = 0
            divvvipReq.InnerText = 0
            _genFun.RunScript(Me, "hidCallForSample();", False)
        End If
        ' Rebuilds the nursing-station popup so its checkboxes match the hdnNSCode codes just used
        ' in the search.
        FillNursingStations()
    End Sub
#End Region

#End Region
#Region "Check Validations"
    ''' <summary>
    ''' Returns False with a warning in two cases: when no row is checked, or when any checked row
    ''' has a hidPickupBy value of "D". A single such row blocks the whole save; there is no partial
    ''' save.
    ''' </summary>
    Private Function ValidatePage() As Boolean
        Dim SelectedReq As New ArrayList
        Dim intTotItems As Integer = RptItemDetails.Items.Count
        For k As Integer = 0 To RptItemDetails.Items.Count - 1
            Dim chkcollect As HtmlInputCheckBox = RptItemDetails.Items(k).FindControl("chkcollect")
            If chkcollect.Checked = False Then

                SelectedReq.Add(1)
            End If
        Next k
        ' Counts unchecked rows; equality with the total means nothing is selected. An empty
        ' repeater also gives 0 = 0 and is rejected.
        If SelectedReq.Count = intTotItems Then
            _genFun.RunScript(Me, "ShowError('Warning','Please select any request');", False)
            Return False
        Else
            ' The same list is reused as a counter for checked rows that are already taken by
            ' pickup type "D".
            SelectedReq.Clear()
            For i As Integer = 0 To RptItemDetails.Items.Count - 1
                Dim chkcollect As HtmlInputCheckBox = RptItemDetails.Items(i).FindControl("chkcollect")
                If chkcollect.Checked = True Then
                    Dim hidPickupBy As HtmlInputHidden = RptItemDetails.Items(i).FindControl("hidPickupBy")
                    ' Any one checked row with pickup type "D" is enough to reject the whole
                    ' selection.
                    If hidPickupBy.Value = "D" Then
                        SelectedReq.Add(1)
                    End If
                End If
            Next i
            If SelectedReq.Count > 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Request cannot be saved, already assigned to doctor');", False)
                Return False
            Else
                Return True
            End If
        End If
    End Function
#End Region

    ''' <summary>
    ''' Binds the pending requests filtered by StrType and sets HPCount, VVIPCount and VIPCount from
    ''' the bound rows. It stores the bound table in ViewState("PendingTable") for btnFilter_Click.
    ''' The div counters are always taken from the full DtPending, whatever filter is active.
    ''' </summary>
    Private Sub LoadPendingList(ByVal StrType As String, ByVal DtPending As DataTable)

        Select Case StrType
            Case "All"
                If DtPending.Rows.Count > 0 Then
                    RptPendingDetails.DataSource = DtPending
                    RptPendingDetails.DataBind()
                    Dim hphere As Integer = DtPending.Select("[PRC_PRIORITY]='H'").Count
                    Dim vvipcount As Integer = DtPending.Select("[PTTYPE]='VV'").Count
                    Dim vipcount As Integer = DtPending.Select("[PTTYPE]='VI'").Count
                    HPCount.InnerHtml = hphere
                    Me.VVIPCount.InnerText = vvipcount
                    Me.VIPCount.InnerText = vipcount
                    ' DataTable can be serialized, so it is stored in ViewState; btnFilter_Click
                    ' reads it back on a later postback.
                    Me.ViewState("PendingTable") = DtPending
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','No Data Found');", False)
                    For i As Integer = 0 To RptPendingDetails.Items.Count - 1
                        Dim chkcollect As HtmlInputCheckBox = RptPendingDetails.Items(i).FindControl("chkcollect")
                        If chkcollect IsNot Nothing Then chkcollect.Checked = False
                    Next
                    RptPendingDetails.DataSource = DtPending
                    RptPendingDetails.DataBind()
                End If
            Case "IP"
                ' Patient class comes from PTC_TYPE, while VIP status comes from PTTYPE.
                Dim drs As DataRow() = DtPending.Select("[PTC_TYPE]='IP'")
                If Not IsNothing(drs) Then
                    If drs.Count > 0 Then
                        ' The repeater is bound to the row array, but a table copy is made so the
                        ' filtered rows can be counted and kept in ViewState.
                        Dim dtFiltered As DataTable = drs.CopyToDataTable()
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                        Dim hphere As Integer = dtFiltered.Select("[PRC_PRIORITY]='H'").Count
                        Dim vvipcount As Integer = dtFiltered.Select("[PTTYPE]='VV'").Count
                        Dim vipcount As Integer = dtFiltered.Select("[PTTYPE]='VI'").Count
                        HPCount.InnerHtml = hphere
                        Me.VVIPCount.InnerText = vvipcount
                        Me.VIPCount.InnerText = vipcount
                        Me.ViewState("PendingTable") = dtFiltered
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                    End If
                End If
            Case "OP"
                Dim drs As DataRow() = DtPending.Select("[PTC_TYPE]='OP'")
                If Not IsNothing(drs) Then
                    If drs.Count > 0 Then
                        Dim dtFiltered As DataTable = drs.CopyToDataTable()
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                        Dim hphere As Integer = dtFiltered.Select("[PRC_PRIORITY]='H'").Count
                        Dim vvipcount As Integer = dtFiltered.Select("[PTTYPE]='VV'").Count
                        Dim vipcount As Integer = dtFiltered.Select("[PTTYPE]='VI'").Count
                        HPCount.InnerHtml = hphere
                        Me.VVIPCount.InnerText = vvipcount
                        Me.VIPCount.InnerText = vipcount
                        Me.ViewState("PendingTable") = dtFiltered
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                    End If
                End If
            Case "Inhouse"
                ' In-house means any PTC_INHOUSE value other than 'N'.
                Dim drs As DataRow() = DtPending.Select("[PTC_INHOUSE] <> 'N'")
                If Not IsNothing(drs) Then
                    If drs.Count > 0 Then
                        Dim dtFiltered As DataTable = drs.CopyToDataTable()
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                        Dim hphere As Integer = dtFiltered.Select("[PRC_PRIORITY]='H'").Count
                        Dim vvipcount As Integer = dtFiltered.Select("[PTTYPE]='VV'").Count
                        Dim vipcount As Integer = dtFiltered.Select("[PTTYPE]='VI'").Count
                        HPCount.InnerHtml = hphere
                        Me.VVIPCount.InnerText = vvipcount
                        Me.VIPCount.InnerText = vipcount
                        Me.ViewState("PendingTable") = dtFiltered
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                    End If
                End If
            Case "HP"
                ' The HP filter makes the HP counter equal to the row count, while the VIP
                ' counters show how many high-priority rows are also VIP.
                Dim drs As DataRow() = DtPending.Select("[PRC_PRIORITY] = 'H'")
                If Not IsNothing(drs) Then
                    If drs.Count > 0 Then
                        Dim dtFiltered As DataTable = drs.CopyToDataTable()
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                        Dim hphere As Integer = dtFiltered.Select("[PRC_PRIORITY]='H'").Count
                        Dim vvipcount As Integer = dtFiltered.Select("[PTTYPE]='VV'").Count
                        Dim vipcount As Integer = dtFiltered.Select("[PTTYPE]='VI'").Count
                        HPCount.InnerHtml = hphere
                        Me.VVIPCount.InnerText = vvipcount
                        Me.VIPCount.InnerText = vipcount
                        Me.ViewState("PendingTable") = dtFiltered
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                    End If
                End If
            Case "VVIP"
                ' VVIP and VIP filters both match on PTTYPE, using the codes 'VV' and 'VI'.
                Dim drs As DataRow() = DtPending.Select("[PTTYPE] ='VV'")
                If Not IsNothing(drs) Then
                    If drs.Count > 0 Then
                        Dim dtFiltered As DataTable = drs.CopyToDataTable()
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                        Dim hphere As Integer = dtFiltered.Select("[PRC_PRIORITY]='H'").Count
                        Dim vvipcount As Integer = dtFiltered.Select("[PTTYPE]='VV'").Count
                        Dim vipcount As Integer = dtFiltered.Select("[PTTYPE]='VI'").Count
                        HPCount.InnerHtml = hphere
                        Me.VVIPCount.InnerText = vvipcount
                        Me.VIPCount.InnerText = vipcount
                        Me.ViewState("PendingTable") = dtFiltered
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                    End If
                End If
            Case "VIP"
                Dim drs As DataRow() = DtPending.Select("[PTTYPE] = 'VI'")
                If Not IsNothing(drs) Then
                    If drs.Count > 0 Then
                        Dim dtFiltered As DataTable = drs.CopyToDataTable()
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                        Dim hphere As Integer = dtFiltered.Select("[PRC_PRIORITY]='H'").Count
                        Dim vvipcount As Integer = dtFiltered.Select("[PTTYPE]='VV'").Count
                        Dim vipcount As Integer = dtFiltered.Select("[PTTYPE]='VI'").Count
                        HPCount.InnerHtml = hphere
                        Me.VVIPCount.InnerText = vvipcount
                        Me.VIPCount.InnerText = vipcount
                        Me.ViewState("PendingTable") = dtFiltered
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','No data found');", False)
                        RptPendingDetails.DataSource = drs
                        RptPendingDetails.DataBind()
                    End If
                End If
            ' Any unrecognised type binds everything, like "All" with data, but gives no
            ' empty-list warning.
            Case Else
                RptPendingDetails.DataSource = DtPending
                RptPendingDetails.DataBind()
                Dim hphere As Integer = DtPending.Select("[PRC_PRIORITY]='H'").Count
                Dim vvipcount As Integer = DtPending.Select("[PTTYPE]='VV'").Count
                Dim vipcount As Integer = DtPending.Select("[PTTYPE]='VI'").Count
                HPCount.InnerHtml = hphere
                Me.VVIPCount.InnerText = vvipcount
                Me.VIPCount.InnerText = vipcount
                Me.ViewState("PendingTable") = DtPending
        End Select
        ' Summary counters ignore the filter. For example, with 10 pending rows of which 3 are IP,
        ' choosing IP shows 3 rows while divtotReq still shows 10 and divipReq 3.
        divtotReq.InnerText = DtPending.Rows.Count
        Dim hphereG As Integer = DtPending.Select("[PRC_PRIORITY]='H'").Count
        Dim vvipcountG As Integer = DtPending.Select("[PTTYPE]='VV'").Count
        Dim vipcountG As Integer = DtPending.Select("[PTTYPE]='VI'").Count
        divHpReq.InnerText = hphereG
        divvvipReq.InnerText = vvipcountG
        divvipReq.InnerText = vipcountG
        Dim opr = DtPending.Select("[PTC_TYPE]='OP'")
        divopReq.InnerText = opr.Count
        Dim ipr = DtPending.Select("[PTC_TYPE]='IP'")
        divipReq.InnerText = ipr.Count
        Dim inhr = DtPending.Select("[PTC_INHOUSE] <> 'N'")
        divinhReq.InnerText = inhr.Count
        ' The IP, OP and in-house counter boxes are shown only once a pending list has been
        ' loaded.
        divopReq.Visible = True
        divipReq.Visible = True
        divinhReq.Visible = True
        ' Registered after binding so the table script runs on the freshly rendered rows.
        _genFun.RunScript(Me, "SetDatatable();", False)
    End Sub


    ''' <summary>
    ''' Reloads the pending list for the date range and radio choice the user entered. The date
    ''' order is checked only after loading; if From is after To, a warning is shown and the
    ''' unfiltered result is bound over the filtered one.
    ''' </summary>
    Protected Sub ImgPendingSearch_Click(ByVal sender As Object, ByVal e As ImageClickEventArgs) Handles ImgPendingSearch.Click

        If RdPendingIp.Checked = True Then
            StrType = "IP"
        ElseIf RdpendingOp.Checked = True Then
            StrType = "OP"
        ElseIf RdpendingInhouse.Checked = True Then
            StrType = "Inhouse"
        ElseIf radpendingHp.Checked = True Then
            StrType = "HP"
        ElseIf radpendinvvip.Checked = True Then
            StrType = "VVIP"
        ElseIf radpendingvip.Checked = True Then
            StrType = "VIP"
        Else
            StrType = "All"
        End If


        Dim FromDate As Date
        _genFun.ConvertToDate(txtFromDt.Value, FromDate, "dd/MM/yyyy")
        Dim ToDate As Date
        _genFun.ConvertToDate(txtToDate.Value, ToDate, "dd/MM/yyyy")

        ' The session values are passed as objects here, without the ToString used in btniP_Click.
        Dim DtPending As DataTable = New LabResultBLL().GetPendingRequests(FromDate, ToDate, Session("HoCode"), Session("OutletCode"))
        LoadPendingList(StrType, DtPending)
        ' Runs after LoadPendingList, so the ViewState table and counters already reflect the
        ' filtered load even when this warning fires.
        If FromDate > ToDate Then
            _genFun.RunScript(Me, "ShowError('Warning','From date should be less than To date')", True)
            RptPendingDetails.DataSource = DtPending
            RptPendingDetails.DataBind()
        End If
    End Sub

    'Filter the selected patient Items details to show under sample tab
    Protected Sub btnFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFilter.Click
        ' Switches between a per-patient view and the full pending list, based on hidTabParam. "S"
        ' shows the chosen patient's rows from ViewState("PendingTable") in RptPatientBills, and
        ' "P" rebuilds the list through LoadPendingList.
        Dim Ptno As String
        Dim PkCode As String

        If hidTabParam.Value = "S" Then
            RptPendingDetails.Visible = False
            RptPatientBills.Visible = True

            Ptno = hidPatNo.Value
            PkCode = hidPkCode.Value
            ' Holds the last table bound by LoadPendingList, so only rows visible under the
            ' current filter can be shown for the patient.
            Dim DtPending As DataTable = Me.ViewState("PendingTable")
            Dim searchexpression As String
            searchexpression = "[PT_NO] = '" & Ptno.Trim() & "'"
            Dim dr As DataRow() = DtPending.Select(searchexpression)
            ' Starts as an empty clone so the CheckStatus column can still be added and bound when
            ' the patient has no rows.
            Dim DtTable As DataTable = DtPending.Clone()
            Dim IsSelected As Boolean = False
            If Not IsNothing(dr) Then
                If dr.Count > 0 Then DtTable = dr.CopyToDataTable()
                ' No type is given, so the column is a string column and the True/False values are
                ' stored as "True" and "False".
                DtTable.Columns.Add("CheckStatus")
                'CheckStatus to when user selects request items on the list
                If PkCode.Trim.Length > 0 Then
                    For Each drtp As DataRow In DtTable.Rows
                        ' Compares the cell object with the string PkCode, so it matches only when
                        ' the cell holds an equal string, with no trimming or case folding.
                        If drtp("PK_CODE").Equals(PkCode) Then
                            drtp("CheckStatus") = True
                        Else
                            drtp("CheckStatus") = False
                        End If
                    Next
                    IsSelected = True
                End If

                ' Without a PkCode, rows that have no PK_CODE at all are the ones pre-checked.
                If IsSelected = False Then
                    For Each drt As DataRow In DtTable.Rows
                        If IsDBNull(drt("PK_CODE")) Then
                            drt("CheckStatus") = True
                        Else
                            drt("CheckStatus") = False
                        End If
                    Next
                End If


                RptPatientBills.DataSource = DtTable
                RptPatientBills.DataBind()

                ' The HP/VIP counters switch to this patient's rows only; the div summary counters
                ' are left as they were.
                Dim hphere As Integer = DtTable.Select("[PRC_PRIORITY]='H'").Count
                Dim vvipcount As Integer = DtTable.Select("[PTTYPE]='VV'").Count
                Dim vipcount As Integer = DtTable.Select("[PTTYPE]='VI'").Count
                HPCount.InnerHtml = hphere
                Me.VVIPCount.InnerText = vvipcount
                Me.VIPCount.InnerText = vipcount
            End If
        ElseIf hidTabParam.Value = "P" Then
            ' Same radio precedence as the other handlers.
            If RdPendingIp.Checked = True Then
                StrType = "IP"
            ElseIf RdpendingOp.Checked = True Then
                StrType = "OP"
            ElseIf RdpendingInhouse.Checked = True Then
                StrType = "Inhouse"
            ElseIf radpendingHp.Checked = True Then
                StrType = "HP"
            ElseIf radpendinvvip.Checked = True Then
                StrType = "VVIP"
            ElseIf radpendingvip.Checked = True Then
                StrType = "VIP"
            Else
                StrType = "All"
            End If
            ' Rebinds from the stored table, which already reflects the filter it was saved with,
            ' and then narrows it again by the current radio choice.
            Dim DtPending As DataTable = Me.ViewState("PendingTable")
            LoadPendingList(StrType, DtPending)
            RptPendingDetails.Visible = True
            RptPatientBills.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' A page method callable from client script. Being Shared, it has no access to the page's
    ''' controls; it only passes the trimmed patient number to PatientBLL and returns the converted
    ''' value.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function PatientNoConvert(ByVal Ptno As String) As String
        Dim PatientNo As String = New PatientBLL().PatientNumberConvert(Ptno.Trim())

        Return PatientNo
    End Function


#Region "Btn Clear Click"
    ''' <summary>
    ''' Resets both date fields to today, reloads the pending list with the current radio filter,
    ''' then shows the pending counter and hides the present counter.
    ''' </summary>
    Protected Sub btnClear_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.ServerClick
        Try

            If RdPendingIp.Checked = True Then
                StrType = "IP"
            ElseIf RdpendingOp.Checked = True Then
                StrType = "OP"
            ElseIf RdpendingInhouse.Checked = True Then
                StrType = "Inhouse"
            ElseIf radpendingHp.Checked = True Then
                StrType = "HP"
            ElseIf radpendinvvip.Checked = True Then
                StrType = "VVIP"
            ElseIf radpendingvip.Checked = True Then
                StrType = "VIP"
            Else
                StrType = "All"
            End If
            ' Both ends are today, so the range covers a single day.
            Dim FromDate As Date = Date.Today
            Dim ToDate As Date = Date.Today
            ' Written in dd/MM/yyyy, the format the other pending handlers parse back.
            txtFromDt.Value = _genFun.GetDateString(FromDate, "dd/MM/yyyy")
            txtToDate.Value = _genFun.GetDateString(ToDate, "dd/MM/yyyy")
            Dim DtPending As DataTable = New LabResultBLL().GetPendingRequests(FromDate, ToDate, Session("HoCode"), Session("OutletCode"))
            LoadPendingList(StrType, DtPending)
            ' Server visibility is changed here, while the counter boxes elsewhere are toggled
            ' through CSS styles.
            divPendingReq.Visible = True
            divpresentreq.Visible = False
            If FromDate > ToDate Then
                _genFun.RunScript(Me, "ShowError('Warning','From date should be less than To date')", True)
                RptPendingDetails.DataSource = DtPending
                RptPendingDetails.DataBind()
            End If
        Catch ex As Exception
            ' Errors are only logged; the user sees no message and the page shows what was bound
            ' before the failure.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region


End Class
