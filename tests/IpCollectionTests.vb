Imports System.Net.Http

''' <summary>The IP sample collection list, its filters, search and save, and the patient number.</summary>
Public Class IpCollectionTests
    ''' <summary>
    ''' Every test instance builds its own hospital, user and patients. That keeps counts and lists
    ''' from mixing with rows other tests add.
    ''' </summary>
    Private ReadOnly _ho As String = NewHospital(120, 2)
    Private ReadOnly _user As String = NewUser(_ho, "IPCOLLECTION_PENDING_LIST")
    Private ReadOnly _smith As String = NewPatient("JOHN SMITH", "VV")
    Private ReadOnly _jones As String = NewPatient("MARY JONES", "VI")
    Private ReadOnly _r1, _r2 As Integer

    ' r1: high priority, 30 minutes old: two items present. r2: 5 hours old: its urine sample is due in an hour
    ' for the doctor to pick up, its glucose sample was due 4 hours ago (pending). An OP request stays out.
    Public Sub New()
        ' NewRequest is given the station code _ho & "A"; the nursing station search in
        ' Search_ByEachField_AndNoMatch filters on this code.
        _r1 = NewRequest(_ho, _smith, "IP", 30, _ho & "A", "H", "DH")
        NewItem(_r1, "GLU")
        NewItem(_r1, "LIP", pickUpBy:="L")
        _r2 = NewRequest(_ho, _jones, "IP", 300, _ho & "B", "N", "DG")
        ' Per the setup comment, this item is due in an hour for the doctor to pick up. It is not
        ' yet due, so it is listed under All, not Present or Pending. Its doctor pick-up also
        ' makes the save refuse it.
        NewItem(_r2, "URI", pickUpBy:="D", pickUpIn:=60)
        ' Its sample fell due 240 minutes ago, which makes it the one Pending item in the counts.
        NewItem(_r2, "GLU", pickUpBy:="N", pickUpIn:=-240)
        ' The OP request belongs to the same hospital and patient, but the pending list keeps only
        ' IP requests, so it never appears.
        NewItem(NewRequest(_ho, _smith, "OP", 10), "GLU")
    End Sub

    Private Function Rows(ByVal b As Browser) As List(Of String)
        Dim requests As List(Of String) = b.Column("RptItemDetails", "hidReqNo")
        Dim procedures As List(Of String) = b.Column("RptItemDetails", "hdnproccode")
        ' Pairs the two hidden columns by row position and sorts them, so the assertions do not
        ' depend on the page's row order. For example, a request 17 with procedure GLU becomes
        ' "17/GLU".
        Return requests.Select(Function(r, i) r & "/" & procedures(i)).OrderBy(Function(s) s).ToList()
    End Function

    Private Function Item(ByVal request As Integer, ByVal procedure As String) As String
        Return request & "/" & procedure
    End Function

    <Fact>
    Public Sub List_CountsAndStatusFilters()
        Dim b As Browser = Browser.SignedIn(_ho, _user)
        Assert.Equal({Item(_r1, "GLU"), Item(_r1, "LIP"), Item(_r2, "GLU"), Item(_r2, "URI")}, Rows(b))
        ' Reading the six counters in order: all four items, two present, one pending, two high
        ' priority (both of r1), two VIP (r2 belongs to a VI patient), and two VVIP (r1 belongs to
        ' a VV patient).
        Assert.Equal({"4", "2", "1", "2", "2", "2"}, {b.Text("divtotReq"), b.Text("divpresentreq"), b.Text("divPendingReq"), b.Text("divHpReq"), b.Text("divvipReq"), b.Text("divvvipReq")})
        Assert.Contains("<span class='Legend Pending'>Pending</span>", b.Html)
        Assert.Contains("<span class='FuturePickup'>", b.Html)

        b.Click("btniP", New Dictionary(Of String, String) From {{"hidReqType", "Present"}})
        Assert.Equal({Item(_r1, "GLU"), Item(_r1, "LIP")}, Rows(b))
        b.Click("btniP", New Dictionary(Of String, String) From {{"hidReqType", "Pending"}})
        Assert.Equal({Item(_r2, "GLU")}, Rows(b))
        b.Click("btniP", New Dictionary(Of String, String) From {{"hidReqType", "HP"}})
        Assert.Equal({Item(_r1, "GLU"), Item(_r1, "LIP")}, Rows(b))
        b.Click("btniP", New Dictionary(Of String, String) From {{"hidReqType", "All"}})
        ' After the filters, the total counter still shows 4, so the filters narrow only the rows,
        ' not the total.
        Assert.Equal(4, Rows(b).Count)
        Assert.Equal("4", b.Text("divtotReq"))
    End Sub

    <Fact>
    Public Sub List_HospitalWithoutDuration_CountsDueItemsPending()
        Dim ho As String = NewHospital(120, 2)
        ' Removing the hospital's parameter row leaves no duration. A 30-minute-old item then
        ' counts as pending, not present, as in the list query's coalesce to 0.
        Sql("DELETE FROM hospital_parameter WHERE ho_code = @p0", ho)
        Dim r As Integer = NewRequest(ho, _smith, "IP", 30, ho & "A")
        NewItem(r, "GLU")
        Dim b As Browser = Browser.SignedIn(ho, NewUser(ho, "IPCOLLECTION_PENDING_LIST"))
        Assert.Equal({Item(r, "GLU")}, Rows(b))
        Assert.Equal({"1", "0", "1"}, {b.Text("divtotReq"), b.Text("divpresentreq"), b.Text("divPendingReq")})
    End Sub

    Private Function Search(ByVal b As Browser, ByVal field As String, ByVal value As String) As List(Of String)
        Dim fields As New Dictionary(Of String, String) From {
            {"txtserpatid", ""}, {"txtserpatname", ""}, {"txtserdoctor", ""}, {"hdnNSCode", ""}, {"selserpick", "0"}, {"hidsersample", ""}}
        ' Every other search field is sent empty, or "0" for the pick-up select, so each call
        ' tests one field alone.
        fields(field) = value
        b.Click("imgsearch", fields)
        Return Rows(b)
    End Function

    <Fact>
    Public Sub Search_ByEachField_AndNoMatch()
        Dim b As Browser = Browser.SignedIn(_ho, _user)
        Assert.Equal({Item(_r2, "GLU"), Item(_r2, "URI")}, Search(b, "txtserpatid", _jones))
        Assert.Equal({Item(_r1, "GLU"), Item(_r1, "LIP")}, Search(b, "txtserpatname", "smith"))
        Assert.Equal({Item(_r2, "GLU"), Item(_r2, "URI")}, Search(b, "txtserdoctor", "grey"))
        Assert.Equal({Item(_r1, "GLU"), Item(_r1, "LIP")}, Search(b, "hdnNSCode", "'" & _ho & "A'"))
        Assert.Equal({Item(_r2, "URI")}, Search(b, "selserpick", "D"))
        ' After this search only one item is listed, and the total counter follows the search
        ' result rather than the full list.
        Assert.Equal({Item(_r2, "URI")}, Search(b, "hidsersample", "SU"))
        Assert.Equal("1", b.Text("divtotReq"))
        Assert.Empty(Search(b, "txtserpatid", "NO-SUCH-PATIENT"))
        Assert.True(b.Shows("No data found"))
        Assert.Equal("0", b.Text("divtotReq"))
    End Sub

    Private Function Tick(ByVal b As Browser, ByVal ParamArray items() As String) As Dictionary(Of String, String)
        Dim requests As List(Of String) = b.Column("RptItemDetails", "hidReqNo")
        Dim procedures As List(Of String) = b.Column("RptItemDetails", "hdnproccode")
        Dim fields As New Dictionary(Of String, String)
        For i As Integer = 0 To requests.Count - 1
            ' Row i of the repeater maps to the checkbox name with ctl numbered i + 1 in two
            ' digits, so the third row posts RptItemDetails$ctl03$chkcollect.
            If items.Contains(requests(i) & "/" & procedures(i)) Then fields("RptItemDetails$ctl" & (i + 1).ToString("00") & "$chkcollect") = "on"
        Next
        Return fields
    End Function

    Private Function Collected(ByVal request As Integer, ByVal procedure As String) As String
        ' The query joins the flag with the collecting user, so a saved item reads "Y" followed by
        ' the user code, and an untouched one reads "N".
        Return CStr(Sql("SELECT sample_collected || coalesce(collected_by, '') FROM lab_request_item WHERE pr_slno = @p0 AND pd_code = @p1", request, procedure))
    End Function

    <Fact>
    Public Sub Save_TickedRowsLeaveTheList()
        Dim b As Browser = Browser.SignedIn(_ho, _user)
        b.Click("btSave", Tick(b, Item(_r1, "LIP"), Item(_r2, "GLU")))
        Assert.True(b.Shows("Data saved successfully"))
        ' The two ticked items leave the list at once, while the unticked r1 GLU and r2 URI
        ' remain.
        Assert.Equal({Item(_r1, "GLU"), Item(_r2, "URI")}, Rows(b))
        Assert.Equal("Y" & _user, Collected(_r1, "LIP"))
        Assert.Equal("Y" & _user, Collected(_r2, "GLU"))
        Assert.Equal("N", Collected(_r1, "GLU"))
    End Sub

    <Fact>
    Public Sub Save_RefusesNothingTickedAndDoctorsPickUp()
        Dim b As Browser = Browser.SignedIn(_ho, _user)
        b.Click("btSave")
        Assert.True(b.Shows("Please select any request"))
        ' r2 URI is picked up by a doctor, so the whole save is refused. The ticked r1 GLU stays
        ' uncollected as well.
        b.Click("btSave", Tick(b, Item(_r1, "GLU"), Item(_r2, "URI")))
        Assert.True(b.Shows("Request cannot be saved, already assigned to doctor"))
        Assert.Equal("N", Collected(_r1, "GLU"))
        Assert.Equal(4, Rows(b).Count)
    End Sub

    Private Function PatientNoConvert(ByVal typed As String) As String
        Using client As New HttpClient()
            Dim body As New StringContent("{""Ptno"":""" & typed & """}", Text.Encoding.UTF8, "application/json")
            Dim answer As String = client.PostAsync(Url & Page & "/PatientNoConvert", body).Result.Content.ReadAsStringAsync().Result
            ' Page methods answer in the ASP.NET AJAX form {"d": value}, so the regex takes the
            ' string held in d.
            Return Text.RegularExpressions.Regex.Match(answer, """d"":""([^""]*)""").Groups(1).Value
        End Using
    End Function

    <Fact>
    Public Sub PatientNoConvert_CompletesTheStoredNumber()
        ' A random nine-digit number keeps other patients' trailing numbers from matching it. A
        ' second match would make PatientNumberConvert return the typed text unchanged.
        Dim digits As String = New Random().Next(100000000, 999999999).ToString()
        Sql("INSERT INTO patient VALUES ('MR00' || @p0, 'ANN LEE', 'N', 'N')", digits)
        Assert.Equal("MR00" & digits, PatientNoConvert(digits))
        Assert.Equal("MR00" & digits, PatientNoConvert("mr00" & digits))
        ' "X" followed by digits is not a bare number and matches no stored number, so it comes
        ' back as typed.
        Assert.Equal("X" & digits, PatientNoConvert("X" & digits))
    End Sub
End Class
