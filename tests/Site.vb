Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The site started by run.sh, its database, and a browser that posts the page's form as a browser does.</summary>
Public Module Site
    ''' <summary>
    ''' SITE_URL overrides the address when it is set; otherwise the site is expected on local port
    ''' 8080.
    ''' </summary>
    Public ReadOnly Url As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const Page As String = "/LabResult/LabResultHome.aspx"
    ''' <summary>
    ''' Naming-container prefix of the page's controls: Click and Column build form field names from
    ''' it, while Value and Text use the underscore form of the same container in element IDs.
    ''' </summary>
    Public Const Prefix As String = "ctl00$DoctorContentPlaceHolder$"
    ''' <summary>
    ''' The starting base is the current ticks modulo 100000, times 100, which is at most 9,999,900
    ''' and fits an Integer; ticks ending in 12345 give H1234501 as the first code.
    ''' </summary>
    Private _serial As Integer = CInt(Date.Now.Ticks Mod 100000) * 100

    Public Function Unique(ByVal head As String) As String
        ' One serial is shared by every head, so H, U and PT codes never repeat a number within a
        ' run.
        _serial += 1
        Return head & _serial
    End Function

    ''' <summary>Runs SQL with @p0, @p1... taken from the values; returns the first value of the first row.</summary>
    Public Function Sql(ByVal text As String, ByVal ParamArray values() As Object) As Object
        ' PG_PORT overrides the database port, and each call opens and disposes its own
        ' connection.
        Dim port As String = If(Environment.GetEnvironmentVariable("PG_PORT"), "55432")
        Using con As New NpgsqlConnection("Host=127.0.0.1;Port=" & port & ";Database=cas;Username=cas;Password=cas")
            con.Open()
            Using cmd As New NpgsqlCommand(text, con)
                For i As Integer = 0 To values.Length - 1
                    ' Parameters are named p0, p1 and so on by position; a Nothing value is sent
                    ' as DBNull, so SQL NULL is stored.
                    cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
                Next
                ' ExecuteScalar gives the first column of the first row, or Nothing when no row
                ' comes back, as with a plain INSERT.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>A hospital with its parameters, two nursing stations (code & "A", code & "B") and shared codes.</summary>
    Public Function NewHospital(ByVal durationMinutes As Integer, ByVal backDays As Integer) As String
        Dim ho As String = Unique("H")
        ' The columns are positional, so the values must follow the table's order: code, duration
        ' minutes, back days.
        Sql("INSERT INTO hospital_parameter VALUES (@p0, @p1, @p2)", ho, durationMinutes, backDays)
        ' The station codes are the hospital code plus A or B, for example H1234501A.
        Sql("INSERT INTO nursing_station VALUES (@p0 || 'A', @p0, 'WEST WING'), (@p0 || 'B', @p0, 'east wing')", ho)
        ' The reference rows are the same for every hospital, so ON CONFLICT DO NOTHING lets later
        ' calls skip them instead of failing on duplicate keys.
        Sql("INSERT INTO doctor VALUES ('DH', 'DR HOUSE'), ('DG', 'DR GREY') ON CONFLICT DO NOTHING;" &
            "INSERT INTO bed VALUES ('B1', '101') ON CONFLICT DO NOTHING;" &
            "INSERT INTO sample_type VALUES ('SB', 'BLOOD'), ('SU', 'URINE') ON CONFLICT DO NOTHING;" &
            "INSERT INTO container VALUES ('C1', 'RED TOP') ON CONFLICT DO NOTHING;" &
            "INSERT INTO lab VALUES ('L1', 'BIOCHEMISTRY') ON CONFLICT DO NOTHING;" &
            "INSERT INTO outlet VALUES ('O1', 'MAIN LAB'), ('O2', 'SATELLITE') ON CONFLICT DO NOTHING;" &
            "INSERT INTO lab_procedure VALUES ('GLU', 'GLUCOSE', 'L1', 'SB', 'C1'), ('URI', 'URINALYSIS', 'L1', 'SU', 'C1'), ('LIP', 'LIPID PROFILE', 'L1', 'SB', 'C1') ON CONFLICT DO NOTHING")
        Return ho
    End Function

    ''' <summary>
    ''' Each right becomes one user_menu row under 'LR' for the given hospital; a user given no
    ''' rights gets no rows.
    ''' </summary>
    Public Function NewUser(ByVal ho As String, ByVal ParamArray rights() As String) As String
        Dim user As String = Unique("U")
        For Each right As String In rights
            Sql("INSERT INTO user_menu VALUES (@p0, @p1, 'LR', @p2)", ho, user, right)
        Next
        Return user
    End Function

    Public Function NewPatient(ByVal name As String, Optional ByVal type As String = "N", Optional ByVal inhouse As String = "N") As String
        Dim ptno As String = Unique("PT")
        Sql("INSERT INTO patient VALUES (@p0, @p1, @p2, @p3)", ptno, name, type, inhouse)
        Return ptno
    End Function

    ''' <summary>A lab request made minutesAgo minutes ago; returns its number.</summary>
    Public Function NewRequest(ByVal ho As String, ByVal ptno As String, ByVal type As String, ByVal minutesAgo As Integer,
                               Optional ByVal station As String = Nothing, Optional ByVal priority As String = "N",
                               Optional ByVal doctor As String = "DH", Optional ByVal outlet As String = "O1") As Integer
        ' The request time is now() minus minutesAgo minutes on the database clock, and a station
        ' left as Nothing is stored as NULL; RETURNING pr_slno makes Sql yield the generated
        ' number, which CInt converts.
        Return CInt(Sql("INSERT INTO lab_request (ho_code, ou_code, pt_no, ptc_type, do_code, ns_code, bd_code, prc_priority, prd_date) " &
            "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 'B1', @p6, now() - @p7 * interval '1 minute') RETURNING pr_slno",
            ho, outlet, ptno, type, doctor, station, priority, minutesAgo))
    End Function

    ''' <summary>An item of a request; pickUpIn is the minutes from now to its pick-up time, if it has one.</summary>
    Public Sub NewItem(ByVal request As Integer, ByVal procedure As String, Optional ByVal package As String = Nothing,
                       Optional ByVal pickUpBy As String = Nothing, Optional ByVal pickUpIn As Integer? = Nothing)
        ' When pickUpIn is Nothing, the parameter is NULL, so now() + NULL * interval is NULL and
        ' the item gets no pick-up date; a value of 30 puts the pick-up half an hour ahead.
        Sql("INSERT INTO lab_request_item (pr_slno, pd_code, pk_code, usc_pickupusercode, usd_pickupdate) " &
            "VALUES (@p0, @p1, @p2, @p3, now() + @p4 * interval '1 minute')", request, procedure, package, pickUpBy, pickUpIn)
    End Sub
End Module

''' <summary>
''' One HttpClient with a cookie container keeps the sign-in session for later Open and Click calls;
''' Html and Response always hold the last page fetched.
''' </summary>
Public Class Browser
    Private ReadOnly _client As HttpClient
    Public Property Html As String = ""
    Public Property Response As HttpResponseMessage

    Public Sub New(Optional ByVal followRedirects As Boolean = True)
        ' BaseAddress lets Open and Click pass paths relative to Site.Url.
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = followRedirects}) With {.BaseAddress = New Uri(Site.Url)}
    End Sub

    Public Shared Function SignedIn(ByVal ho As String, ByVal user As String, Optional ByVal outlet As String = "O1") As Browser
        Dim b As New Browser
        ' Sign-in is a GET with the user, hospital and outlet in the query; redirects are
        ' followed, so Response and Html are those of the final page.
        b.Open("/Login.aspx?UserCode=" & user & "&UserName=Tester&HoCode=" & ho & "&OutletCode=" & outlet)
        Return b
    End Function

    Public Function Open(ByVal path As String) As String
        ' Blocks on .Result; replacing Response and Html makes Value, Text and Click read this
        ' page.
        Response = _client.GetAsync(path).Result
        Html = Response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>Submits the page's form through a button, as a browser does: every named input with its value
    ''' (check boxes and radios when checked), each select's chosen option, then the given changes (Nothing drops a field).</summary>
    Public Function Click(ByVal button As String, Optional ByVal changes As Dictionary(Of String, String) = Nothing) As String
        Dim fields As New Dictionary(Of String, String)
        ' Regex scans of the raw HTML stand in for a DOM, so attributes must be double-quoted for
        ' Attr to find them.
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            ' An input with no type attribute counts as text.
            Dim name As String = Attr(input.Value, "name"), type As String = If(Attr(input.Value, "type"), "text")
            ' Unnamed inputs and all buttons are left out, since a browser sends only the button
            ' actually used.
            If name Is Nothing OrElse type = "submit" OrElse type = "image" OrElse type = "button" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Attr(input.Value, "checked") Is Nothing Then Continue For
            ' A checked box with no value posts "on", and any other input without a value posts an
            ' empty string; a later input with the same name overwrites an earlier one.
            fields(name) = If(Attr(input.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each sel As Match In Regex.Matches(Html, "<select\b[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            ' The selected option must be written exactly as selected="selected" before value;
            ' otherwise the first option with a value is taken, and a select with no such option
            ' posts an empty string.
            Dim chosen As Match = Regex.Match(sel.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not chosen.Success Then chosen = Regex.Match(sel.Groups(2).Value, "<option[^>]*value=""([^""]*)""")
            fields(sel.Groups(1).Value) = chosen.Groups(1).Value
        Next
        ' If the button is not found, tag.Value is empty, Attr yields Nothing, and the Else branch
        ' is taken.
        Dim tag As Match = Regex.Match(Html, "<input\b[^>]*name=""" & Regex.Escape(Prefix & button) & """[^>]*>")
        If Attr(tag.Value, "type") = "image" Then
            ' An image button is sent as name.x and name.y click coordinates instead of its name
            ' alone.
            fields(Prefix & button & ".x") = "5"
            fields(Prefix & button & ".y") = "5"
        ElseIf Attr(tag.Value, "type") = "button" Then
            ' A type=button input posts back through __EVENTTARGET, like a script-driven postback,
            ' instead of under its own name.
            fields("__EVENTTARGET") = Prefix & button
        Else
            fields(Prefix & button) = Attr(tag.Value, "value")
        End If
        If changes IsNot Nothing Then
            For Each change In changes
                ' Keys already starting with ctl00$ or a double underscore, and the key radsearch,
                ' are used as given; every other key gets Prefix, so callers can pass short
                ' control names.
                Dim key As String = If(change.Key.StartsWith("ctl00$") OrElse change.Key.StartsWith("__") OrElse change.Key = "radsearch", change.Key, Prefix & change.Key)
                ' A Nothing value removes the field, for example to post a box as unchecked.
                If change.Value Is Nothing Then fields.Remove(key) Else fields(key) = change.Value
            Next
        End If
        ' The form always goes to Page, whichever page is currently loaded.
        Response = _client.PostAsync(Page, New FormUrlEncodedContent(fields)).Result
        Html = Response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    Private Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        ' The leading whitespace keeps, for example, data-value from matching value; the name goes
        ' into the pattern unescaped.
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        ' Entities are decoded, so &amp; comes back as &; Nothing means the attribute is absent,
        ' which Click relies on for unchecked inputs.
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The value of the input whose ID is the page control's.</summary>
    Public Function Value(ByVal id As String) As String
        ' If no input matches, tag.Value is empty and the result is Nothing.
        Dim tag As Match = Regex.Match(Html, "<input\b[^>]*id=""ctl00_DoctorContentPlaceHolder_" & id & """[^>]*>")
        Return Attr(tag.Value, "value")
    End Function

    ''' <summary>The trimmed text of the element whose ID is the page control's.</summary>
    Public Function Text(ByVal id As String) As String
        ' Only the text before the element's first child tag is captured; an element that is not
        ' found yields an empty string.
        Dim m As Match = Regex.Match(Html, "id=""ctl00_DoctorContentPlaceHolder_" & id & """[^>]*>([^<]*)<")
        Return m.Groups(1).Value.Trim()
    End Function

    ''' <summary>The values of a hidden field in each row of a repeater, in order.</summary>
    Public Function Column(ByVal repeater As String, ByVal field As String) As List(Of String)
        ' The \$ctl\d+\$ part matches each row's numbered container, such as rpt$ctl00$field, so
        ' values come in page order.
        Return Regex.Matches(Html, "<input\b[^>]*name=""" & Regex.Escape(Prefix & repeater) & "\$ctl\d+\$" & field & """[^>]*>").
            Cast(Of Match)().Select(Function(m) Attr(m.Value, "value")).ToList()
    End Function

    ''' <summary>Whether each row's check box of a repeater is ticked, in order.</summary>
    Public Function Ticks(ByVal repeater As String) As List(Of Boolean)
        ' A row counts as ticked when its chkcollect input carries a checked attribute.
        Return Regex.Matches(Html, "<input\b[^>]*name=""" & Regex.Escape(Prefix & repeater) & "\$ctl\d+\$chkcollect""[^>]*>").
            Cast(Of Match)().Select(Function(m) Attr(m.Value, "checked") IsNot Nothing).ToList()
    End Function

    ''' <summary>UpdatePanel1's div as a browser reads it: from its start tag to the end tag that balances it.</summary>
    Public Function Panel() As String
        ' The panel must be on the page, because a start of -1 makes Substring throw.
        Dim start As Integer = Html.IndexOf("<div id=""ctl00_DoctorContentPlaceHolder_UpdatePanel1""")
        Dim depth As Integer = 0
        For Each tag As Match In Regex.Matches(Html.Substring(start), "<(/?)div\b")
            ' Opening tags add one and closing tags subtract one, and the first tag found is the
            ' panel's own. For example, panel, div, /div, /div goes 1, 2, 1, 0, and the result
            ' stops just before the balancing close.
            depth += If(tag.Groups(1).Value = "", 1, -1)
            If depth = 0 Then Return Html.Substring(start, tag.Index)
        Next
        ' Without a balancing close, everything from the start tag onward is returned.
        Return Html.Substring(start)
    End Function

    Public Function Shows(ByVal message As String) As Boolean
        ' Only Warning and Info calls to ShowError with this exact text count, so any quotes or
        ' escaping in the message must match the page source.
        Return Html.Contains("ShowError('Warning','" & message & "')") OrElse Html.Contains("ShowError('Info','" & message & "')")
    End Function
End Class
