''' <summary>The pending requisitions by type and date, refresh, and one patient's pending items.</summary>
Public Class PendingTests
    ''' <summary>
    ''' Each test instance gets its own hospital and patients, so the counters see only the rows
    ''' built here.
    ''' </summary>
    Private ReadOnly _ho As String = NewHospital(120, 2)
    Private ReadOnly _user As String = NewUser(_ho, "PENDING_REQUISITION_LIST")
    Private ReadOnly _khan As String = NewPatient("ALI KHAN")
    Private ReadOnly _jones As String = NewPatient("MARY JONES", "VI", "Y")
    Private ReadOnly _today, _yesterday, _old As Integer

    ' Today: an OP request with a package of two items and one item alone. Yesterday: a high priority IP
    ' request of an in-house VIP. Five days ago: an IP request. Left out: another outlet's, a resulted item.
    Public Sub New()
        _today = NewRequest(_ho, _khan, "OP", 1)
        NewItem(_today, "GLU", package:="PK1")
        NewItem(_today, "LIP", package:="PK1")
        NewItem(_today, "URI")
        _yesterday = NewRequest(_ho, _jones, "IP", 24 * 60, priority:="H")
        NewItem(_yesterday, "GLU")
        NewItem(_yesterday, "URI")
        ' Only yesterday's GLU stays pending, because GetPendingRequests keeps items whose
        ' result_status is 'P'.
        Sql("UPDATE lab_request_item SET result_status = 'R' WHERE pr_slno = @p0 AND pd_code = 'URI'", _yesterday)
        _old = NewRequest(_ho, NewPatient("OLD VVIP", "VV"), "IP", 5 * 24 * 60)
        NewItem(_old, "URI")
        ' This request goes to another outlet, and the outlet filter leaves it out of every list,
        ' including the patient's items.
        NewItem(NewRequest(_ho, _khan, "OP", 1, outlet:="O2"), "GLU")
    End Sub

    Private Function Requests(ByVal b As Browser) As List(Of String)
        Return b.Column("RptPendingDetails", "hidPrslno")
    End Function

    Private Function Day(ByVal daysBack As Integer) As String
        Return Date.Today.AddDays(-daysBack).ToString("dd/MM/yyyy")
    End Function

    <Fact>
    Public Sub List_CountsAndTypeFilters()
        Dim b As Browser = Browser.SignedIn(_ho, _user)
        Dim t As String = _today.ToString(), y As String = _yesterday.ToString()
        ' The first load lists yesterday's and today's items but not the five-day-old one. Rows
        ' come in request date order, so yesterday's comes first.
        Assert.Equal({y, t, t, t}, Requests(b))
        ' The VVIP count is 0 because the only VVIP patient's request lies outside the default
        ' range.
        Assert.Equal({"4", "3", "1", "1", "1", "1", "0"}, {b.Text("divtotReq"), b.Text("divopReq"), b.Text("divipReq"), b.Text("divinhReq"), b.Text("divHpReq"), b.Text("divvipReq"), b.Text("divvvipReq")})
        Dim expected As New Dictionary(Of String, String()) From {
            {"RdpendingOp", {t, t, t}}, {"RdPendingIp", {y}}, {"RdpendingInhouse", {y}}, {"radpendingHp", {y}},
            {"radpendingvip", {y}}, {"radpendinvvip", {}}, {"RdpendingAll", {y, t, t, t}}}
        For Each type In expected
            b.Click("btniP", New Dictionary(Of String, String) From {{"radsearch", type.Key}})
            Assert.Equal(type.Value, Requests(b))
            ' The total stays 4 under every type filter, so the counters describe the loaded list,
            ' not the filtered rows.
            Assert.Equal("4", b.Text("divtotReq"))
        Next
        Assert.True(b.Click("btniP", New Dictionary(Of String, String) From {{"radsearch", "radpendinvvip"}}).Contains("ShowError('Warning','No data found')"))
    End Sub

    Private Function Search(ByVal b As Browser, ByVal fromDate As String, ByVal toDate As String) As List(Of String)
        b.Click("ImgPendingSearch", New Dictionary(Of String, String) From {{"txtFromDt", fromDate}, {"txtToDate", toDate}, {"radsearch", "RdpendingAll"}})
        Return Requests(b)
    End Function

    <Fact>
    Public Sub DateSearch_IncludesBothEnds_AndWarnsWhenFromIsAfterTo()
        Dim b As Browser = Browser.SignedIn(_ho, _user)
        ' A range of one day still finds the request made that day, because the upper bound runs
        ' to the end of the To day.
        Assert.Equal({_old.ToString()}, Search(b, Day(5), Day(5)))
        Assert.Equal({_old.ToString(), _yesterday.ToString()}, Search(b, Day(6), Day(1)))
        Assert.Empty(Search(b, Day(4), Day(2)))
        Assert.True(b.Shows("No Data Found"))
        ' A From date after the To date lists nothing and warns instead of searching.
        Assert.Empty(Search(b, Day(0), Day(1)))
        Assert.True(b.Shows("From date should be less than To date"))
    End Sub

    <Fact>
    Public Sub Refresh_ShowsTodaysRequests()
        Dim b As Browser = Browser.SignedIn(_ho, _user)
        Search(b, Day(6), Day(4))
        b.Click("btnClear")
        ' Refresh resets both date boxes to today, so the list narrows to today's three items.
        Assert.Equal({Day(0), Day(0)}, {b.Value("txtFromDt"), b.Value("txtToDate")})
        Assert.Equal({_today.ToString(), _today.ToString(), _today.ToString()}, Requests(b))
    End Sub

    Private Sub Open(ByVal b As Browser, ByVal package As String)
        ' Sending tab "S" with a patient and package opens that patient's pending items in place
        ' of the request list.
        b.Click("btnFilter", New Dictionary(Of String, String) From {{"hidPatNo", _khan}, {"hidPkCode", package}, {"hidTabParam", "S"}})
    End Sub

    <Fact>
    Public Sub PatientItems_TickThePackage_OrTheItemsWithout_AndGoBack()
        Dim b As Browser = Browser.SignedIn(_ho, _user)
        ' An asynchronous postback renews only what stands inside the panel's div.
        Assert.Contains("id=""ctl00_DoctorContentPlaceHolder_hidTabParam""", b.Panel())
        Open(b, "PK1")
        Assert.Empty(Requests(b))
        Assert.Equal({_khan, _khan, _khan}, b.Column("RptPatientBills", "hidpatno"))
        ' Opening with package PK1 ticks its two items. The third row, which has no package, stays
        ' unticked. The other outlet's item of the same patient is not listed.
        Assert.Equal({True, True, False}, b.Ticks("RptPatientBills"))
        Open(b, "")
        Assert.Equal({False, False, True}, b.Ticks("RptPatientBills"))
        ' Tab "P" returns to the request list and clears the patient's items.
        b.Click("btnFilter", New Dictionary(Of String, String) From {{"hidTabParam", "P"}})
        Assert.Empty(b.Ticks("RptPatientBills"))
        Assert.Equal(4, Requests(b).Count)
    End Sub

    <Fact>
    Public Sub PatientItems_ResultedSinceTheListLoaded_ShowsNone()
        Dim b As Browser = Browser.SignedIn(_ho, _user)
        ' Every item of today's request is resulted after the list has loaded, so opening the
        ' patient then finds no pending rows and the page still answers with status OK.
        Sql("UPDATE lab_request_item SET result_status = 'R' WHERE pr_slno = @p0", _today)
        Open(b, "PK1")
        Assert.Equal(Net.HttpStatusCode.OK, b.Response.StatusCode)
        Assert.Empty(b.Column("RptPatientBills", "hidpatno"))
    End Sub
End Class
