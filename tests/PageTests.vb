Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>The page's jobs, through HTTP against the started site, signed in through the sign-in stand-in.</summary>
Public Class PageTests

    ''' <summary>
    ''' Gives today plus offset days as dd/MM/yyyy, the text the page's date boxes take; Day(0) and
    ''' Day(7) are what Clear puts back.
    ''' </summary>
    Private Shared Function Day(ByVal offset As Integer) As String
        Return Date.Today.AddDays(offset).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Two bookings share the hospital and the time but hold different resources. Opening the page
    ''' for one doctor must list only that doctor's row, filled at once from the query string
    ''' without a search.
    ''' </summary>
    <Fact>
    Public Sub AGivenDoctorsBookingsAreListedAtOnceWithTheirDetails()
        Dim surgeon As String = NewCode(), anaesthetist As String = NewCode(), hoCode As String = NewCode()
        ' Two days ahead at 09:15, which the row must show in dd/MM/yyyy hh:mm tt form, ending in
        ' 09:15 AM.
        Dim scheduled As Date = Date.Today.AddDays(2).AddHours(9.25)
        AddBooking(hoCode, scheduled, "Surgeon Patient", "SR", surgeon)
        ' The apostrophe and <b> in the name must come out encoded, as O&#39; and &lt;b&gt;, not
        ' as markup.
        Dim planned As Integer = AddBooking(hoCode, scheduled, "Anaesthetist O'Patient <b>", "AN", anaesthetist)
        ' Makes the anaesthetist's booking a planned one with markup in its surgery. Its emergency
        ' image must then be hidden and its surgery shown encoded.
        Scalar("UPDATE theatre_booking SET tb_emergency = 'N', tb_surgery = '<i>Hip</i>' WHERE tb_slno = @p0", planned)
        Dim site As New SiteClient()

        site.SignInAndOpen("U1", hoCode, "?CalFrom=EMR&DO_CODE=" & surgeon & "&TBC_TYPE=SR")
        Dim row As String = Regex.Replace(site.Row("Surgeon Patient"), "\s+", " ")
        Assert.DoesNotContain("Anaesthetist Patient", site.Html)
        ' After whitespace is collapsed, the row must read serial 1, the T-plus-eight-hex number
        ' NewCode made, the name, sex F, and the age AddBooking sets, 30 Y and 2 M.
        Assert.Matches("tblRwIndx[^>]*> 1 .*> T[0-9a-f]{8} <.*> Surgeon Patient <.*F /</span>.*30 </span><span[^>]*>Y&nbsp;.* 2 </span></span><span[^>]*>M", row)
        Assert.Contains("Test Theatre", row)
        Assert.Contains(scheduled.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture), row)
        Assert.Matches("Hernia repair .*<img style='display:block;float: right;'", row)

        site.Open("?CalFrom=EMR&DO_CODE=" & anaesthetist & "&TBC_TYPE=AN")
        Dim plannedRow As String = site.Row("Anaesthetist O&#39;Patient &lt;b&gt;")
        Assert.Contains("<img style='display:none;'", plannedRow)
        Assert.Matches(">\s*Anaesthetist O&#39;Patient &lt;b&gt;\s*<.*>\s*&lt;i&gt;Hip&lt;/i&gt;\s*<", Regex.Replace(plannedRow, "\s+", " "))
        Assert.DoesNotContain("Surgeon Patient", site.Html)
    End Sub

    <Fact>
    Public Sub ADoctorsListIsRefusedWhenItsApprovalIsNotEnabled()
        Dim code As String = NewCode(), hoCode As String = NewCode()
        AddBooking(hoCode, Date.Today.AddHours(12), "Refused Patient", "SR", code)
        ' approval_parameter is one shared row, so Finally undoes the switch. Tests do not run in
        ' parallel, so no other test sees the change meanwhile.
        Scalar("UPDATE approval_parameter SET mhc_surgeonaprovalreqd = 'N'")
        Try
            Dim html As String = New SiteClient().SignInAndOpen("U1", hoCode, "?CalFrom=EMR&DO_CODE=" & code & "&TBC_TYPE=SR")
            Assert.Contains("ShowError('Warning','Parameter not enabled, please check with administrator');", html)
            Assert.DoesNotContain("Refused Patient", html)
        Finally
            Scalar("UPDATE approval_parameter SET mhc_surgeonaprovalreqd = 'Y'")
        End Try
    End Sub

    <Fact>
    Public Sub AGivenNursesBookingsAreListed()
        Dim nurse As String = NewCode(), hoCode As String = NewCode()
        ' The same nurse code holds a scrub line on one booking and a circulating line on the
        ' other, so TBC_TYPE alone decides which booking is listed.
        AddBooking(hoCode, Date.Today.AddDays(7).AddHours(8), "Scrub Patient", "SN", nurse)
        AddBooking(hoCode, Date.Today.AddDays(1), "Circulating Patient", "CN", nurse)
        Dim site As New SiteClient()

        site.SignInAndOpen("U1", hoCode, "?CalFrom=NS&NR_SLNO=" & nurse & "&TBC_TYPE=SN")
        Assert.NotEmpty(site.Row("Scrub Patient"))
        Assert.DoesNotContain("Circulating Patient", site.Html)
        site.Open("?CalFrom=NS&NR_SLNO=" & nurse & "&TBC_TYPE=CN")
        Assert.NotEmpty(site.Row("Circulating Patient"))
        Assert.DoesNotContain("Scrub Patient", site.Html)
    End Sub

    <Fact>
    Public Sub SearchWithoutAPickedNameAsksForOne()
        Dim site As New SiteClient()
        ' The query has no DO_CODE, so no surgeon is picked. Posting __EVENTTARGET as btnSearch
        ' stands for the search button's postback.
        site.SignInAndOpen("U1", "H1", "?CalFrom=EMR&TBC_TYPE=SR")
        Assert.Contains("ShowError('Warning','Please select surgeon');", site.Post("__EVENTTARGET", "btnSearch"))
    End Sub

    <Fact>
    Public Sub SearchChecksTheDates()
        Dim code As String = NewCode()
        Dim site As New SiteClient()
        site.SignInAndOpen("U1", "H1", "?CalFrom=EMR&DO_CODE=" & code & "&TBC_TYPE=SR")

        ' A From date after the To date gives the range warning. An impossible From date gives the
        ' general error instead and writes the log entry read below.
        Assert.Contains("ShowError('Warning','Please select a valid date range');", site.Post("__EVENTTARGET", "btnSearch", "txtFrom", Day(3), "txtTo", Day(1)))
        Assert.Contains("ShowError('Error','Error happens');", site.Post("__EVENTTARGET", "btnSearch", "txtFrom", "31/02/2026"))
        ' Reads the LogFile setting against the test's own base folder, so the test settings must
        ' name the same file the site appends to.
        Dim log As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFile")))
        ' The logged path is the requested URL, so it begins with the page path and the query this
        ' client opened.
        Assert.Contains("Exception: invalid From Date Exception Path : " & SiteClient.PagePath & "?CalFrom=EMR&DO_CODE=" & code, log)
    End Sub

    <Fact>
    Public Sub SaveStoresTheTickedRowsApprovedByTheUserAndListsTheRest()
        Dim code As String = NewCode(), hoCode As String = NewCode()
        Dim ticked As Integer = AddBooking(hoCode, Date.Today.AddHours(8), "Ticked Patient", "SR", code)
        AddBooking(hoCode, Date.Today.AddHours(9), "Unticked Patient", "SR", code)
        Dim site As New SiteClient()
        site.SignInAndOpen("U9", hoCode, "?CalFrom=EMR&DO_CODE=" & code & "&TBC_TYPE=SR")

        ' Post ticks no boxes by itself, so only this row is ticked. cmdSave with its caption
        ' stands for clicking Save.
        site.Post(site.TickBoxOf("Ticked Patient"), "on", "cmdSave", "Save [Alt+S]")
        Assert.Contains("ShowError('Info','Surgery booking approved Successfully');", site.Html)
        Assert.DoesNotContain("Ticked Patient", site.Html)
        Assert.NotEmpty(site.Row("Unticked Patient"))
        ' The stored approver is the signed-in user, U9, not a value taken from the form.
        Assert.Equal("U9", Scalar("SELECT tbc_approvedby FROM theatre_booking_resource WHERE tb_slno = @p0 AND tbc_approved = 'Y'", ticked))
    End Sub

    <Fact>
    Public Sub SaveWithNothingTickedWarns()
        Dim code As String = NewCode(), hoCode As String = NewCode()
        AddBooking(hoCode, Date.Today.AddHours(8), "Waiting Patient", "SR", code)
        Dim site As New SiteClient()
        site.SignInAndOpen("U1", hoCode, "?CalFrom=EMR&DO_CODE=" & code & "&TBC_TYPE=SR")

        Assert.Contains("ShowError('Warning','No Data Selected For Save');", site.Post("cmdSave", "Save [Alt+S]"))
        Assert.NotEmpty(site.Row("Waiting Patient"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheListAndPutsNamesCodesAndDatesBack()
        Dim code As String = NewCode(), hoCode As String = NewCode()
        AddBooking(hoCode, Date.Today.AddHours(8), "Anaesthesia Patient", "AN", code)
        Dim site As New SiteClient()
        site.SignInAndOpen("U1", hoCode, "?CalFrom=EMR&TBC_TYPE=AN")
        ' Fills the hidden fields that picking a name would set, with yesterday as the From date,
        ' so the search lists today's booking.
        site.Post("__EVENTTARGET", "btnSearch", "hdnCode", code, "hdntype", "AN", "txtANSName", "Test Name", "hdnANSCode", code, "txtFrom", Day(-1))
        Assert.NotEmpty(site.Row("Anaesthesia Patient"))

        site.Post("__EVENTTARGET", "btnClear")
        Assert.DoesNotContain("RwData", site.Html)
        ' An input with no value attribute reads as Nothing; it is turned into empty text here so
        ' cleared boxes compare equal to "".
        Assert.Equal({"", "", Day(0), Day(7)}, {site.Value("txtANSName"), site.Value("hdnANSCode"), site.Value("txtFrom"), site.Value("txtTo")}.Select(Function(value) If(value, "")))
    End Sub

    <Fact>
    Public Sub TheNameBoxesOfferTheMatchingNamesOfTheirTypeOnly()
        Dim name As String = NewCode()
        ' Every name starts with the same fresh code, and the term is sent in lower case, so
        ' matching must ignore case. "Other …" contains the code but does not start with it, so
        ' only the Arm comes back for EQ.
        Scalar("INSERT INTO doctor VALUES (@p0, @p1, 'SR', 'Urology'), (@p2, @p3, 'AN', 'Anaesthesiology')", name & "S", name & " Surgeon", name & "A", name & " Anaesthetist")
        ' The nurse's code is the generated nr_slno, which the handler returns as text.
        Dim nurse As Object = Scalar("INSERT INTO nurse (nr_name) VALUES (@p0) RETURNING nr_slno", name & " Nurse")
        Scalar("INSERT INTO equipment VALUES (@p0, @p1), (@p2, @p3)", name & "E", name & " Arm", NewCode(), "Other " & name)
        Dim site As New SiteClient()
        ' Signing in gives the name handler the session it checks; without it, the request would
        ' be sent to sign-in.
        site.SignInAndOpen("U1", "H1", "?CalFrom=TH")

        Dim names As String = "/Theatre/ResourceNames.ashx?term=" & name.ToLowerInvariant() & "&type="
        Assert.Equal("[{""label"":""" & name & " Surgeon"",""code"":""" & name & "S"",""speciality"":""Urology""}]", site.Fetch(names & "SR"))
        Assert.Equal("[{""label"":""" & name & " Anaesthetist"",""code"":""" & name & "A"",""speciality"":""Anaesthesiology""}]", site.Fetch(names & "AN"))
        Assert.Equal("[{""label"":""" & name & " Nurse"",""code"":""" & nurse.ToString() & """,""speciality"":""""}]", site.Fetch(names & "CN"))
        Assert.Equal("[{""label"":""" & name & " Arm"",""code"":""" & name & "E"",""speciality"":""""}]", site.Fetch(names & "EQ"))
    End Sub

    <Fact>
    Public Sub SearchWithAPickedNameListsThatResourcesBookings()
        Dim surgeon As String = NewCode(), equipment As String = NewCode(), hoCode As String = NewCode()
        ' Each booking also holds a line of the other type under another code, so the search must
        ' match type and code together.
        AddBooking(hoCode, Date.Today.AddHours(8), "Picked Surgeon Patient", "SR", surgeon, "EQ", NewCode())
        AddBooking(hoCode, Date.Today.AddHours(9), "Picked Equipment Patient", "EQ", equipment, "SR", NewCode())
        Dim site As New SiteClient()

        site.SignInAndOpen("U1", hoCode, "?CalFrom=EMR&TBC_TYPE=SR")
        site.Post("__EVENTTARGET", "btnSearch", "hdnCode", surgeon, "hdntype", "SR", "txtName", "Test Surgeon")
        Assert.NotEmpty(site.Row("Picked Surgeon Patient"))
        Assert.DoesNotContain("Picked Equipment Patient", site.Html)

        site.Open("?CalFrom=TH")
        site.Post("__EVENTTARGET", "btnSearch", "hdnCode", equipment, "hdntype", "EQ", "txtEQName", "Test Arm", "hdnEQCode", equipment)
        Assert.NotEmpty(site.Row("Picked Equipment Patient"))
        Assert.DoesNotContain("Picked Surgeon Patient", site.Html)
    End Sub

    <Fact>
    Public Sub WithoutASignedInUserThePageSendsToSignInAndBack()
        Dim site As New SiteClient()
        ' Unsigned, the page redirects to /SignIn.ashx with the escaped page path and query as
        ' ReturnUrl. HttpClient follows the redirect, so Address is where it ended.
        site.Open("?CalFrom=TH")
        Assert.Equal("/SignIn.ashx", site.Address.AbsolutePath)
        Assert.Equal("?ReturnUrl=" & SiteClient.PagePath & "?CalFrom=TH", Uri.UnescapeDataString(site.Address.Query))

        site.SignInAndOpen("U1", "H1", "?CalFrom=TH")
        Assert.Equal(SiteClient.PagePath & "?CalFrom=TH", site.Address.PathAndQuery)
        Assert.Contains("Equipment Approval Screen", site.Html)
    End Sub

End Class
