Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>The page's jobs, through HTTP against the started site, signed in through the sign-in stand-in.</summary>
Public Class PageTests

    Private Shared Function Day(ByVal offset As Integer) As String
        Return Date.Today.AddDays(offset).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub AGivenDoctorsBookingsAreListedAtOnceWithTheirDetails()
        Dim surgeon As String = NewCode(), anaesthetist As String = NewCode(), hoCode As String = NewCode()
        Dim scheduled As Date = Date.Today.AddDays(2).AddHours(9.25)
        AddBooking(hoCode, scheduled, "Surgeon Patient", "SR", surgeon)
        Dim planned As Integer = AddBooking(hoCode, scheduled, "Anaesthetist Patient", "AN", anaesthetist)
        Scalar("UPDATE theatre_booking SET tb_emergency = 'N' WHERE tb_slno = @p0", planned)
        Dim site As New SiteClient()

        site.SignInAndOpen("U1", hoCode, "?CalFrom=EMR&DO_CODE=" & surgeon & "&TBC_TYPE=SR")
        Dim row As String = Regex.Replace(site.Row("Surgeon Patient"), "\s+", " ")
        Assert.DoesNotContain("Anaesthetist Patient", site.Html)
        Assert.Matches("tblRwIndx[^>]*> 1 .*> T[0-9a-f]{8} <.*> Surgeon Patient <.*F /</span>.*30 </span><span[^>]*>Y&nbsp;.* 2 </span></span><span[^>]*>M", row)
        Assert.Contains("Test Theatre", row)
        Assert.Contains(scheduled.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture), row)
        Assert.Matches("Hernia repair .*<img style='display:block;float: right;'", row)

        site.Open("?CalFrom=EMR&DO_CODE=" & anaesthetist & "&TBC_TYPE=AN")
        Assert.Contains("<img style='display:none;'", site.Row("Anaesthetist Patient"))
        Assert.DoesNotContain("Surgeon Patient", site.Html)
    End Sub

    <Fact>
    Public Sub ADoctorsListIsRefusedWhenItsApprovalIsNotEnabled()
        Dim code As String = NewCode(), hoCode As String = NewCode()
        AddBooking(hoCode, Date.Today.AddHours(12), "Refused Patient", "SR", code)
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
        site.SignInAndOpen("U1", "H1", "?CalFrom=EMR&TBC_TYPE=SR")
        Assert.Contains("ShowError('Warning','Please select surgeon');", site.Post("__EVENTTARGET", "btnSearch"))
    End Sub

    <Fact>
    Public Sub SearchChecksTheDates()
        Dim code As String = NewCode()
        Dim site As New SiteClient()
        site.SignInAndOpen("U1", "H1", "?CalFrom=EMR&DO_CODE=" & code & "&TBC_TYPE=SR")

        Assert.Contains("ShowError('Warning','Please select a valid date range');", site.Post("__EVENTTARGET", "btnSearch", "txtFrom", Day(3), "txtTo", Day(1)))
        Assert.Contains("ShowError('Error','Error happens');", site.Post("__EVENTTARGET", "btnSearch", "txtFrom", "31/02/2026"))
        Dim log As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFile")))
        Assert.Contains("Exception: invalid From Date Exception Path : " & SiteClient.PagePath & "?CalFrom=EMR&DO_CODE=" & code, log)
    End Sub

    <Fact>
    Public Sub SaveStoresTheTickedRowsApprovedByTheUserAndListsTheRest()
        Dim code As String = NewCode(), hoCode As String = NewCode()
        Dim ticked As Integer = AddBooking(hoCode, Date.Today.AddHours(8), "Ticked Patient", "SR", code)
        AddBooking(hoCode, Date.Today.AddHours(9), "Unticked Patient", "SR", code)
        Dim site As New SiteClient()
        site.SignInAndOpen("U9", hoCode, "?CalFrom=EMR&DO_CODE=" & code & "&TBC_TYPE=SR")

        site.Post(site.TickBoxOf("Ticked Patient"), "on", "cmdSave", "Save [Alt+S]")
        Assert.Contains("ShowError('Info','Surgery booking approved Successfully');", site.Html)
        Assert.DoesNotContain("Ticked Patient", site.Html)
        Assert.NotEmpty(site.Row("Unticked Patient"))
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
        AddBooking(hoCode, Date.Today.AddHours(8), "Equipment Patient", "EQ", code)
        Dim site As New SiteClient()
        site.SignInAndOpen("U1", hoCode, "?CalFrom=TH")
        site.Post("__EVENTTARGET", "btnSearch", "hdnCode", code, "hdntype", "EQ", "txtEQName", "Test Arm", "hdnEQCode", code, "txtFrom", Day(-1))
        Assert.NotEmpty(site.Row("Equipment Patient"))

        site.Post("__EVENTTARGET", "btnClear")
        Assert.DoesNotContain("RwData", site.Html)
        Assert.Equal({"", "", Day(0), Day(7)}, {site.Value("txtEQName"), site.Value("hdnEQCode"), site.Value("txtFrom"), site.Value("txtTo")}.Select(Function(value) If(value, "")))
    End Sub

    <Fact>
    Public Sub WithoutASignedInUserThePageSendsToSignInAndBack()
        Dim site As New SiteClient()
        site.Open("?CalFrom=TH")
        Assert.Equal("/SignIn.ashx", site.Address.AbsolutePath)
        Assert.Equal("?ReturnUrl=" & SiteClient.PagePath & "?CalFrom=TH", Uri.UnescapeDataString(site.Address.Query))

        site.SignInAndOpen("U1", "H1", "?CalFrom=TH")
        Assert.Equal(SiteClient.PagePath & "?CalFrom=TH", site.Address.PathAndQuery)
        Assert.Contains("Equipment Approval Screen", site.Html)
    End Sub

End Class
