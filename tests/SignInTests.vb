''' <summary>Signing in and opening the page; the menu rights choose the view.</summary>
Public Class SignInTests
    <Fact>
    Public Sub NoSession_GoesToSignIn()
        ' Redirects are not followed, so the test sees the 302 itself and its Location header
        ' rather than the sign-in page it points to.
        Dim b As New Browser(followRedirects:=False)
        b.Open(Page)
        Assert.Equal(Net.HttpStatusCode.Found, b.Response.StatusCode)
        Assert.Equal("/Login.aspx", b.Response.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub IpCollectionRight_OpensIpListWithStationsAndToday()
        Dim ho As String = NewHospital(120, 3)
        ' The user has both rights and the page type is "I", so this test checks that the IP
        ' collection right takes precedence over the pending right.
        Dim b As Browser = Browser.SignedIn(ho, NewUser(ho, "IPCOLLECTION_PENDING_LIST", "PENDING_REQUISITION_LIST"))
        Assert.Equal(Net.HttpStatusCode.OK, b.Response.StatusCode)
        Assert.Equal("I", b.Value("hidPageType"))
        Assert.Matches("<div id=""ctl00_DivSampleColSelection"" class=""SampleColSelection"">", b.Html)
        ' The station code is the hospital code plus "A", as NewHospital creates it.
        Assert.Contains("data-Nscode=" & ho & "A>", b.Html)
        ' NewHospital stores station B's name as 'east wing', so this checks that the page shows
        ' it in title case.
        Assert.Contains(">East Wing</a>", b.Html)
        Assert.Contains("ctl00_DoctorContentPlaceHolder_DivMainCont", b.Html)
        Assert.DoesNotContain("ctl00_DoctorContentPlaceHolder_DivPendingRequest", b.Html)
        Assert.Contains("$('#btnNurseOk').click();", b.Html)
    End Sub

    <Fact>
    Public Sub PendingRightAlone_OpensPendingListFromBackDays()
        Dim ho As String = NewHospital(120, 3)
        Dim b As Browser = Browser.SignedIn(ho, NewUser(ho, "PENDING_REQUISITION_LIST"))
        Assert.Equal("P", b.Value("hidPageType"))
        ' With backDays 3 from NewHospital, the from-date is today minus three days and the
        ' to-date is today, both in dd/MM/yyyy.
        Assert.Equal(Date.Today.AddDays(-3).ToString("dd/MM/yyyy"), b.Value("txtFromDt"))
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), b.Value("txtToDate"))
        Assert.Contains("ctl00_DoctorContentPlaceHolder_DivPendingRequest", b.Html)
        Assert.DoesNotContain("ctl00_DoctorContentPlaceHolder_DivMainCont", b.Html)
    End Sub
End Class
