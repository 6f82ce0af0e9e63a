Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Calls TheaterBLL directly against the Theatre database, using rows that AddBooking makes under
''' fresh codes. The assembly attribute above keeps tests serial, because they share tables and the
''' approval_parameter row.
''' </summary>
Public Class TheaterBLLTests

    Private ReadOnly _theatre As New TheaterBLL()

    ''' <summary>
    ''' The query returns tb_slno; the DataTable still finds it as TB_SLNO because column lookup
    ''' falls back to ignoring case.
    ''' </summary>
    Private Function ListedSlnos(ByVal type As String, ByVal code As String, ByVal hoCode As String, ByVal fromDate As Date, ByVal toDate As Date) As Integer()
        Return _theatre.GetBookingListBytype(type, code, hoCode, fromDate, toDate).Rows.Cast(Of DataRow)().Select(Function(row) CInt(row("TB_SLNO"))).ToArray()
    End Function

    <Fact>
    Public Sub ABookingIsListedForItsResourceTypeHospitalAndDaysOnly()
        Dim code As String = NewCode(), hoCode As String = NewCode()
        Dim fromDate As Date = Date.Today.AddDays(1), toDate As Date = Date.Today.AddDays(3)
        ' The window covers fromDate's midnight through 23:30 on toDate, in order of scheduled
        ' time. One minute before fromDate and the midnight after toDate fall outside the
        ' half-open range.
        Dim expected As Integer() = {AddBooking(hoCode, fromDate, "First Day", "SR", code),
                                     AddBooking(hoCode, toDate.AddHours(23.5), "Last Day", "SR", code)}
        AddBooking(hoCode, fromDate.AddMinutes(-1), "Day Before", "SR", code)
        AddBooking(hoCode, toDate.AddDays(1), "Day After", "SR", code)
        ' A booking on the same day with another type, another code or another hospital must each
        ' be left out.
        AddBooking(hoCode, fromDate.AddHours(9), "Other Type", "AN", code)
        AddBooking(hoCode, fromDate.AddHours(9), "Other Code", "SR", NewCode())
        AddBooking(NewCode(), fromDate.AddHours(9), "Other Hospital", "SR", code)

        Assert.Equal(expected, ListedSlnos("SR", code, hoCode, fromDate, toDate))
    End Sub

    <Fact>
    Public Sub AnApprovedLineLeavesTheListWithItsApproverStored()
        Dim code As String = NewCode(), hoCode As String = NewCode()
        ' The SR and AN lines of one booking share a code, so approving SR must leave the AN line
        ' listed. Passing today as both dates covers the whole of today.
        Dim slno As Integer = AddBooking(hoCode, Date.Today.AddHours(10), "Approved", "SR", code, "AN", code)
        Dim values As New THApprovalDTO
        values.ItemList.Add(New THApprovalList With {.TB_SLNO = slno.ToString(), .TBC_TYPE = "SR", .User_CODE = code, .TBC_APPROVED = "Y", .TBC_APPROVEDBY = "U42"})

        Assert.True(_theatre.UpdateSurgeryApprovalMarking(values))
        Assert.Empty(ListedSlnos("SR", code, hoCode, Date.Today, Date.Today))
        Assert.Equal({slno}, ListedSlnos("AN", code, hoCode, Date.Today, Date.Today))
        Assert.Equal("U42", Scalar("SELECT tbc_approvedby FROM theatre_booking_resource " &
                                   "WHERE tb_slno = @p0 AND tbc_type = 'SR' AND tbc_approved = 'Y' AND tbc_approveddate IS NOT NULL", slno))
    End Sub

    <Fact>
    Public Sub ASaveThatFailsOnOneLineStoresNone()
        Dim code As String = NewCode(), hoCode As String = NewCode()
        Dim slno As Integer = AddBooking(hoCode, Date.Today.AddHours(10), "Not Approved", "SR", code)
        Dim values As New THApprovalDTO
        values.ItemList.Add(New THApprovalList With {.TB_SLNO = slno.ToString(), .TBC_TYPE = "SR", .User_CODE = code, .TBC_APPROVED = "Y", .TBC_APPROVEDBY = "U42"})
        ' Repeats the same line with a 21-character approver. The test expects the save to fail on
        ' it, so the first item's update must be rolled back and the booking stays listed.
        values.ItemList.Add(New THApprovalList With {.TB_SLNO = slno.ToString(), .TBC_TYPE = "SR", .User_CODE = code, .TBC_APPROVED = "Y", .TBC_APPROVEDBY = New String("U"c, 21)})

        Assert.False(_theatre.UpdateSurgeryApprovalMarking(values))
        Assert.Equal({slno}, ListedSlnos("SR", code, hoCode, Date.Today, Date.Today))
    End Sub

End Class
