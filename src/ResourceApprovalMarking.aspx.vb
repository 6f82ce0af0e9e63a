Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class Theatre_ResourceApprovalMarking
    Inherits System.Web.UI.Page
    Private _genFn As GenFunction = New GenFunction()
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The client-side table setup script is queued on every request, postbacks included, and
        ' before the session check.
        _genFn.RunScript(Me, "SetDataTable();", True)
        _genFn.CheckSession()
        ' Defaults, role checks and visibility are set only on the first load. On postbacks the
        ' date boxes and hidden fields keep the values posted back from the browser.
        If Not IsPostBack Then
            checkparam()
        End If
        _genFn.RunScript(Me, "DateFunction();", True) 'calling javascript function
    End Sub

    ''' <summary>
    ''' Reads the approval-required flags and picks a screen mode from the CalFrom and TBC_TYPE
    ''' query values. Each mode shows the matching name input, fills hdntype and hdnCode where the
    ''' query supplies them, and loads the booking list. If the flag for the requested role is not
    ''' "Y", the mode shows a warning instead.
    ''' </summary>
    Private Sub checkparam()
        Dim dtParam As DataTable
        Dim Theatre As TheaterBLL
        Dim userName As String = ""
        ' The flags start as empty strings. If the parameter table has no rows, no flag equals "Y"
        ' and each role check takes its warning branch.
        Dim SurgeonApp, AnaesthApp, EquipApp, SNApp, CNApp As String
        Dim dtTo, dtFrom As Date
        Theatre = New TheaterBLL()
        SurgeonApp = ""
        AnaesthApp = ""
        EquipApp = ""
        SNApp = ""
        CNApp = ""
        ' The default window runs from today to seven days ahead. dtTo is now plus 7 days, and
        ' dtFrom steps back 7 days from that, which gives today.
        dtTo = Date.Now.AddDays(7)
        dtFrom = dtTo.AddDays(-7)
        txtFrom.Value = dtFrom.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        txtTo.Value = dtTo.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        ' Every label and name box starts hidden, so each branch below only has to reveal the
        ' inputs for its own role.
        lblname.Visible = False : lblname1.Visible = False
        txtName.Visible = False : txtANSName.Visible = False : txtCNName.Visible = False
        txtSNName.Visible = False : txtEQName.Visible = False
        AppLeftDiv.Visible = False
        ' Only the first row of the parameter table is read. Any further rows are ignored.
        dtParam = Theatre.GetParamApprovalSurgery()
        If dtParam.Rows.Count > 0 Then
            SurgeonApp = dtParam.Rows(0).Item("MHC_SURGEONAPROVALREQD").ToString()
            AnaesthApp = dtParam.Rows(0).Item("MHC_ANAESTHAPROVALREQD").ToString()
            EquipApp = dtParam.Rows(0).Item("MHC_EQUIPMENTAPROVALREQD").ToString()
            SNApp = dtParam.Rows(0).Item("MHC_SCRUPNSAPROVALREQD").ToString()
            CNApp = dtParam.Rows(0).Item("MHC_CIRCULNSAPROVALREQD").ToString()
        End If

        '----------------------EMR--------------------------------
        If Request("CalFrom") = "EMR" Then
            divPatientTitle.InnerHtml = "Doctor's Surgery Approval Screen"

            ' When both a doctor code and a type arrive in the query, the page is fixed to that
            ' doctor. The code goes into hdnCode, so FillRepeater can query at once and no name
            ' box is shown.
            If Not Request("DO_CODE") = "" And Not Request("TBC_TYPE") = "" Then
                ' "SR" needs the surgeon flag and "AN" needs the anaesthesia flag. Any other type,
                ' or a disabled flag, hides the panel and shows the warning.
                If Request("TBC_TYPE") = "SR" And SurgeonApp = "Y" Then
                    hdntype.Value = Request("TBC_TYPE").ToString
                    hdnCode.Value = Request("DO_CODE").ToString
                    AppLeftDiv.Visible = True
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Style.Add("margin-top", "0px")
                    FillRepeater()
                ElseIf Request("TBC_TYPE") = "AN" And AnaesthApp = "Y" Then
                    hdntype.Value = Request("TBC_TYPE").ToString
                    hdnCode.Value = Request("DO_CODE").ToString
                    AppLeftDiv.Visible = True
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Style.Add("margin-top", "0px")
                    FillRepeater()
                Else
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Visible = False
                    _genFn.RunScript(Me, "ShowError('Warning','Parameter not enabled, please check with administrator');", True)

                End If
            ElseIf Request("TBC_TYPE") = "SR" Then
                ' Without DO_CODE, hdnCode stays empty, so FillRepeater binds an empty list. The
                ' search button then refuses to query until hdnCode holds a value.
                If SurgeonApp = "Y" Then
                    lblname.Visible = True
                    lblname.InnerText = "Surgeon"
                    txtName.Visible = True
                    lblname1.Visible = True
                    AppLeftDiv.Visible = True
                    FillRepeater()
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Style.Add("margin-top", "0px")
                Else
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Visible = False
                    _genFn.RunScript(Me, "ShowError('Warning','Parameter not enabled, please check with administrator');", True)
                End If
            ElseIf Request("TBC_TYPE") = "AN" Then
                If AnaesthApp = "Y" Then
                    lblname1.Visible = True
                    lblname1.InnerText = "Anaesthesiologist"
                    txtANSName.Visible = True
                    AppLeftDiv.Visible = True
                    FillRepeater()
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Style.Add("margin-top", "0px")
                Else
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Style.Add("margin-top", "0px")
                    _genFn.RunScript(Me, "ShowError('Warning','Parameter not enabled, please check with administrator');", True)
                End If
            End If


            '----------------------NS----------------------------------------------------------------
        ElseIf Request("CalFrom") = "NS" Then
            divPatientTitle.InnerHtml = "Nurses Surgery Approval Screen"
            ' The nurse mode mirrors the doctor mode, with NR_SLNO as the code and "SN" or "CN" as
            ' the type, checked against the scrub and circulating nurse flags.
            If Not Request("NR_SLNO") = "" And Not Request("TBC_TYPE") = "" Then
                hdntype.Value = Request("TBC_TYPE").ToString
                hdnCode.Value = Request("NR_SLNO").ToString
                AppLeftDiv.Visible = True
                FillRepeater()
                ' hdnCode and hdntype are already set above. This check only confirms that the
                ' role's flag is enabled and adjusts the layout, or shows the warning.
                If Request("TBC_TYPE") = "SN" And SNApp = "Y" Then
                    hdntype.Value = Request("TBC_TYPE").ToString
                    hdnCode.Value = Request("NR_SLNO").ToString
                    AppLeftDiv.Visible = True
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Style.Add("margin-top", "0px")
                    FillRepeater()
                ElseIf Request("TBC_TYPE") = "CN" And CNApp = "Y" Then
                    hdntype.Value = Request("TBC_TYPE").ToString
                    hdnCode.Value = Request("NR_SLNO").ToString
                    AppLeftDiv.Visible = True
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Style.Add("margin-top", "0px")
                    FillRepeater()
                Else
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Visible = False
                    _genFn.RunScript(Me, "ShowError('Warning','Parameter not enabled, please check with administrator');", True)

                End If

            ElseIf Request("TBC_TYPE") = "SN" Then

                ' Like the surgeon case, only the name box is revealed here, and hdnCode stays
                ' empty until a nurse is chosen.
                If SNApp = "Y" Then
                    lblname.Visible = True
                    lblname.InnerText = "Scrub Nurse"
                    txtSNName.Visible = True
                    AppLeftDiv.Visible = True
                    FillRepeater()
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Style.Add("margin-top", "0px")
                Else
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Style.Add("margin-top", "0px")
                    _genFn.RunScript(Me, "ShowError('Warning','Parameter not enabled, please check with administrator');", True)
                End If


            ElseIf Request("TBC_TYPE") = "CN" Then

                If CNApp = "Y" Then
                    lblname1.Visible = True
                    lblname1.InnerText = "Circulatory Nurse"
                    txtCNName.Visible = True
                    AppLeftDiv.Visible = True
                    FillRepeater()
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Style.Add("margin-top", "0px")
                Else
                    divPatientTitle.Visible = False
                    DivRightCloseButton.Visible = False
                    AppLeftDiv.Visible = False
                    _genFn.RunScript(Me, "ShowError('Warning','Parameter not enabled, please check with administrator');", True)

                End If
            End If

            '----------------------TH--------------------------------
        ElseIf Request("CalFrom") = "TH" Then
            ' Equipment mode depends only on the equipment flag. TBC_TYPE is not checked, and
            ' hdntype and hdnCode are not filled from the query here.
            If EquipApp = "Y" Then
                divPatientTitle.InnerHtml = "Equipment Approval Screen"
                lblname.Visible = True
                lblname.InnerText = "Equipments"
                txtEQName.Visible = True
                AppLeftDiv.Visible = True
                FillRepeater()

            Else
                divPatientTitle.InnerHtml = "Equipment Approval Screen"
                AppLeftDiv.Visible = False
                FillRepeater()

                _genFn.RunScript(Me, "ShowError('Warning','Parameter not enabled, please check with administrator');", True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads the bookings for the type and code held in the hidden fields, filtered by the
    ''' session's HoCode and the from/to dates. The result is bound to the repeater, with an empty
    ''' table bound when nothing matches.
    ''' </summary>
    Private Sub FillRepeater()
        Dim dtBookedSurgeon As New DataTable
        Dim objTheatreBll As New TheaterBLL
        Dim type As String = ""
        Dim code As String = ""
        Dim datFrom As Date
        Dim datTo As Date
        Try
            type = hdntype.Value
            code = hdnCode.Value
            ' Both dates must parse as dd/MM/yyyy. A failure throws, which the catch below turns
            ' into a log entry and a generic error popup, and the repeater is not rebound.
            If Not _genFn.ConvertToDate(txtFrom.Value.Trim(), datFrom, "dd/MM/yyyy") Then
                Throw New Exception("invalid From Date")
            End If
            If Not _genFn.ConvertToDate(txtTo.Value.Trim(), datTo, "dd/MM/yyyy") Then
                Throw New Exception("invalid To Date")
            End If

            ' A reversed range stops before any query. For example, from 17/03 to 10/03 shows the
            ' warning and leaves the repeater as it was.
            If datTo < datFrom Then
                _genFn.RunScript(Me, "ShowError('Warning','Please select a valid date range');", True)
                Exit Sub
            End If
            ' With no code selected there is no query, so the freshly created empty table flows on
            ' to the binding below.
            If Not hdnCode.Value = "" Then
                ' The session value is trimmed before use. All filtering by type, code and date
                ' range happens inside the data layer call.
                dtBookedSurgeon = objTheatreBll.GetBookingListBytype(type, code, Trim(Session("HoCode")), datFrom, datTo)
            End If


            'showing the result dtBookedSurgeon
            If dtBookedSurgeon.Rows.Count > 0 Then
                rptBookingList.DataSource = dtBookedSurgeon
                rptBookingList.DataBind()
            Else
                ' Binding a new empty table clears rows left over from an earlier search when the
                ' new search finds nothing.
                dtBookedSurgeon = New DataTable
                rptBookingList.DataSource = dtBookedSurgeon
                rptBookingList.DataBind()
            End If

        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Error happens');", True)
        End Try
    End Sub

    ''' <summary>
    ''' Collects every checked repeater row into one approval list and sends it in a single update.
    ''' On success it reloads the bookings. Nothing is sent if no row is checked.
    ''' </summary>
    Private Sub saveMarking()
        Try
            Dim values As New THApprovalDTO
            Dim objTheatreBll As New TheaterBLL
            Dim Theaterlist As List(Of THApprovalList) = New List(Of THApprovalList)
            Dim IsSaved As Boolean = False
            Dim IsAnyItemSelected As Boolean = False

            ' This first pass only checks whether any box is ticked, so an empty selection is
            ' rejected before any objects are built.
            For iCount As Integer = 0 To rptBookingList.Items.Count - 1
                If CType(rptBookingList.Items(iCount).FindControl("chkRoWSelect"), CheckBox).Checked = True Then
                    IsAnyItemSelected = True
                    Exit For
                End If
            Next

            If IsAnyItemSelected = False Then
                _genFn.RunScript(Me, "ShowError('Warning','No Data Selected For Save');", False)
                Exit Sub
            End If

            ' Each checked row becomes one approval item marked "Y". The type and user code come
            ' from the page's hidden fields, the booking number from the row's hidden input, and
            ' the approver from the session's UserCode.
            For rptCount As Integer = 0 To rptBookingList.Items.Count - 1
                Dim TheaterApp As New THApprovalList
                With rptBookingList
                    If CType(.Items(rptCount).FindControl("chkRoWSelect"), CheckBox).Checked = True Then
                        TheaterApp.TBC_APPROVED = "Y"
                        TheaterApp.TBC_TYPE = hdntype.Value
                        TheaterApp.User_CODE = hdnCode.Value
                        TheaterApp.TB_SLNO = CType(.Items(rptCount).FindControl("hidTBSlno"), HtmlControls.HtmlInputHidden).Value
                        TheaterApp.TBC_APPROVEDBY = Session("UserCode")
                        Theaterlist.Add(TheaterApp)
                    End If
                End With
            Next

            values.ItemList = Theaterlist

            'Saving
            If Me.rptBookingList.Items.Count > 0 Then
                ' The whole selected list goes to the data layer in one call. Its Boolean result
                ' alone decides which message is shown.
                IsSaved = objTheatreBll.UpdateSurgeryApprovalMarking(values)
            Else
                IsSaved = False
                _genFn.RunScript(Me, "ShowError('Warning','No Data to Save.');", False)
            End If
            If IsSaved Then
                _genFn.RunScript(Me, "ShowError('Info','Surgery booking approved Successfully');", True)
                ' Reloading after a successful save lets the list reflect the approvals just
                ' recorded, using the same type, code and dates.
                FillRepeater()
            Else
                _genFn.RunScript(Me, "ShowError('Warning','Sorry, Unable to save...Something went wrong');", False)
            End If

        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Error happens');", True)
        End Try
    End Sub

    ''' <summary>
    ''' Searching needs a selected code in hdnCode. Without one, the warning names whichever role
    ''' label is visible.
    ''' </summary>
    Protected Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        If hdnCode.Value = "" Then
            Dim msg As String = ""
            ' The visible label's text becomes part of the prompt, so "Surgeon" yields "Please
            ' select surgeon". If neither label has text, a generic dropdown message is used.
            If lblname.Visible = True Then
                msg = lblname.InnerText
            Else
                msg = lblname1.InnerText
            End If
            If (msg.Trim() <> "") Then
                _genFn.RunScript(Me, "ShowError('Warning','Please select " + msg.ToLower() + "');", False)
            Else
                _genFn.RunScript(Me, "ShowError('Warning','Please select a name from the dropdownlist');", False)
            End If
        Else
            ' The repeater is cleared before reloading. If FillRepeater exits early on a bad date
            ' range, an empty list is shown instead of stale rows.
            rptBookingList.DataSource = Nothing
            rptBookingList.DataBind()

            FillRepeater()
        End If
    End Sub

    Protected Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        saveMarking()
    End Sub

    ''' <summary>
    ''' Resets the four name boxes, their hidden codes and the date window to the same seven-day
    ''' default used on first load, then empties the list. Any exception is only logged.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        Try
            Dim dtTo, dtFrom As Date
            txtEQName.Value = ""
            txtSNName.Value = ""
            txtANSName.Value = ""
            txtCNName.Value = ""
            hdnEQCode.Value = ""
            hdnSNCode.Value = ""
            hdnANSCode.Value = ""
            hdnCNCode.Value = ""
            ' This uses the same arithmetic as first load: dtTo is today plus seven days, and
            ' dtFrom is seven days before that, which gives today.
            dtTo = Date.Now.AddDays(7)
            dtFrom = dtTo.AddDays(-7)
            txtFrom.Value = dtFrom.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            txtTo.Value = dtTo.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

            ' Binding an empty table clears the displayed bookings. hdntype and hdnCode are not
            ' reset here, so a later search still uses them.
            rptBookingList.DataSource = New DataTable
            rptBookingList.DataBind()
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
