Imports System.Configuration
Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Theatre bookings and their approvals, in the PostgreSQL database of connection string "Theatre".</summary>
    Public Class TheaterBLL

        ''' <summary>
        ''' Opens a new connection to the database of the "Theatre" connection string; the caller
        ''' owns it and must dispose it, as Fill and UpdateSurgeryApprovalMarking do with Using.
        ''' </summary>
        Private Function Connect() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Theatre").ConnectionString)
            connection.Open()
            Return connection
        End Function

        ''' <summary>
        ''' Runs the command on a connection of its own, which is closed when the Using block ends,
        ''' and returns all rows in a new DataTable; an empty result still gives a table with its
        ''' columns and no rows.
        ''' </summary>
        Private Function Fill(ByVal command As NpgsqlCommand) As DataTable
            Dim table As New DataTable
            Using connection As NpgsqlConnection = Connect()
                command.Connection = connection
                Using adapter As New NpgsqlDataAdapter(command)
                    adapter.Fill(table)
                End Using
            End Using
            Return table
        End Function

        ''' <summary>The one row of approval parameters: whether each kind of resource needs approval ('Y' or 'N').</summary>
        Public Function GetParamApprovalSurgery() As DataTable
            ' There is no WHERE clause, so every row of approval_parameter is returned, and an
            ' empty table when it has none.
            Return Fill(New NpgsqlCommand("SELECT mhc_surgeonaprovalreqd, mhc_anaesthaprovalreqd, mhc_equipmentaprovalreqd, " &
                                          "mhc_scrupnsaprovalreqd, mhc_circulnsaprovalreqd FROM approval_parameter"))
        End Function

        ''' <summary>The hospital's bookings, scheduled from fromDate through the whole toDate day, that hold resource code
        ''' of type (SR surgeon, AN anaesthetist, SN scrub nurse, CN circulating nurse, EQ equipment) not yet approved.</summary>
        Public Function GetBookingListBytype(ByVal type As String, ByVal code As String, ByVal hoCode As String,
                                             ByVal fromDate As Date, ByVal toDate As Date) As DataTable
            ' Returns one row per matching resource line, joined to its booking, visit, patient
            ' and theatre. A line drops out once its tbc_approved is 'Y', as
            ' UpdateSurgeryApprovalMarking stores it. Ages are split from age(pt_dob): a patient
            ' born 30 years and 2 months ago today gives 30, 2 and 0.
            Dim command As New NpgsqlCommand(
                "SELECT b.tb_slno, v.vsc_slnouniq, p.pt_no AS patientno, p.pt_name AS patientname, p.pt_sex AS ptsex, " &
                "CASE p.pt_sex WHEN 'M' THEN 'Male' WHEN 'F' THEN 'Female' ELSE 'Other' END AS gender, " &
                "date_part('year', age(p.pt_dob))::int AS ptn_yearage, date_part('month', age(p.pt_dob))::int AS ptn_monthage, " &
                "date_part('day', age(p.pt_dob))::int AS ptn_dayage, t.th_name AS theatrename, t.th_code AS theatrecode, " &
                "b.tb_scheduledtime AS scheduledtime, b.tb_surgery AS surgery, b.tb_emergency AS tbc_emergency " &
                "FROM theatre_booking b " &
                "JOIN theatre_booking_resource r ON r.tb_slno = b.tb_slno " &
                "JOIN visit v ON v.vsc_slnouniq = b.vsc_slnouniq " &
                "JOIN patient p ON p.pt_no = v.pt_no " &
                "JOIN theatre t ON t.th_code = b.th_code " &
                "WHERE r.tbc_type = @type AND r.tbc_code = @code AND r.tbc_approved <> 'Y' AND b.ho_code = @hoCode " &
                "AND b.tb_scheduledtime >= @fromDate AND b.tb_scheduledtime < @toDate " &
                "ORDER BY b.tb_scheduledtime, b.tb_slno")
            command.Parameters.AddWithValue("type", type)
            command.Parameters.AddWithValue("code", code)
            command.Parameters.AddWithValue("hoCode", hoCode)
            ' The window is half-open on whole days. fromDate is cut to midnight, and the midnight
            ' after toDate is the exclusive end. With toDate on some day at 14:00, a booking at
            ' 23:30 that day is listed, but one at the next midnight is not.
            command.Parameters.AddWithValue("fromDate", fromDate.Date)
            command.Parameters.AddWithValue("toDate", toDate.Date.AddDays(1))
            Return Fill(command)
        End Function

        ''' <summary>The doctors (SR surgeons, AN anaesthetists), nurses (SN, CN) or equipment (EQ) of the type whose name
        ''' starts with prefix, any case: code, name and speciality.</summary>
        Public Function GetResourceNames(ByVal type As String, ByVal prefix As String) As DataTable
            ' Three UNION ALL branches, each gated by @type. Doctors are filtered by do_type,
            ' nurses are read only for SN or CN, and equipment only for EQ. Nurse serials are cast
            ' to text and the other two branches get an empty speciality so the columns line up.
            ' ORDER BY name sorts the whole union.
            Dim command As New NpgsqlCommand(
                "SELECT do_code AS code, do_name AS name, do_speciality AS speciality FROM doctor " &
                "WHERE do_type = @type AND starts_with(lower(do_name), lower(@prefix)) " &
                "UNION ALL SELECT nr_slno::text, nr_name, '' FROM nurse " &
                "WHERE @type IN ('SN', 'CN') AND starts_with(lower(nr_name), lower(@prefix)) " &
                "UNION ALL SELECT eq_code, eq_name, '' FROM equipment " &
                "WHERE @type = 'EQ' AND starts_with(lower(eq_name), lower(@prefix)) " &
                "ORDER BY name")
            command.Parameters.AddWithValue("type", type)
            ' Lowering both sides gives a case-insensitive prefix match. Unlike LIKE, starts_with
            ' treats % and _ as plain characters, and an empty prefix matches every name.
            command.Parameters.AddWithValue("prefix", prefix)
            Return Fill(command)
        End Function

        ''' <summary>Stores each listed booking line approved, by whom and when, in one transaction; False when it could not.</summary>
        Public Function UpdateSurgeryApprovalMarking(ByVal values As THApprovalDTO) As Boolean
            ' One connection and one transaction cover the whole list, so the lines are stored
            ' together or not at all.
            Using connection As NpgsqlConnection = Connect()
                Using transaction As NpgsqlTransaction = connection.BeginTransaction()
                    Try
                        For Each item As THApprovalList In values.ItemList
                            ' Each item updates the line keyed by booking serial, type and code
                            ' (User_CODE). An item that matches no line changes nothing and is not
                            ' an error.
                            Using command As New NpgsqlCommand(
                                "UPDATE theatre_booking_resource SET tbc_approved = @approved, tbc_approvedby = @approvedBy, " &
                                "tbc_approveddate = now() WHERE tb_slno = @slno AND tbc_type = @type AND tbc_code = @code",
                                connection, transaction)
                                command.Parameters.AddWithValue("approved", item.TBC_APPROVED)
                                command.Parameters.AddWithValue("approvedBy", item.TBC_APPROVEDBY)
                                ' TB_SLNO arrives as text; text that is not a whole number throws
                                ' here and undoes the lines before it.
                                command.Parameters.AddWithValue("slno", CInt(item.TB_SLNO))
                                command.Parameters.AddWithValue("type", item.TBC_TYPE)
                                command.Parameters.AddWithValue("code", item.User_CODE)
                                command.ExecuteNonQuery()
                            End Using
                        Next
                        ' Reached only after every update has run; an empty ItemList commits
                        ' nothing and still returns True.
                        transaction.Commit()
                        Return True
                    Catch ex As Exception
                        ' Any exception in the loop undoes all earlier items and is logged with an
                        ' empty user and page; the caller sees only False.
                        transaction.Rollback()
                        Call New GenFunction().AddToLogFile("Method : UpdateSurgeryApprovalMarking , Exception: " + ex.Message, ex, "", "")
                        Return False
                    End Try
                End Using
            End Using
        End Function

    End Class

End Namespace
