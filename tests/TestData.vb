Imports System.Configuration
Imports Npgsql

''' <summary>Rows that a test makes for itself in the theatre database, under codes of its own.</summary>
Public Module TestData

    Public Function NewCode() As String
        Return "T" & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>Runs the SQL with its values as @p0, @p1, …; the first column of its first row.</summary>
    Public Function Scalar(ByVal sql As String, ByVal ParamArray values As Object()) As Object
        Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Theatre").ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, values(i))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>An emergency booking (Hernia repair in theatre TT1) of a new patient, a woman of 30 years, in the
    ''' hospital at the time, holding the resource lines given as type, code pairs; its TB_SLNO.</summary>
    Public Function AddBooking(ByVal hoCode As String, ByVal scheduled As Date, ByVal patientName As String,
                               ByVal ParamArray resources As String()) As Integer
        Dim patientNo As String = NewCode()
        Scalar("INSERT INTO patient VALUES (@p0, @p1, 'F', @p2)", patientNo, patientName, Date.Today.AddYears(-30).AddMonths(-2))
        Scalar("INSERT INTO theatre VALUES ('TT1', 'Test Theatre') ON CONFLICT DO NOTHING")
        Dim visit As Object = Scalar("INSERT INTO visit (pt_no) VALUES (@p0) RETURNING vsc_slnouniq", patientNo)
        Dim slno As Integer = CInt(Scalar("INSERT INTO theatre_booking (ho_code, vsc_slnouniq, th_code, tb_scheduledtime, tb_surgery, tb_emergency) " &
                                          "VALUES (@p0, @p1, 'TT1', @p2, 'Hernia repair', 'Y') RETURNING tb_slno", hoCode, visit, scheduled))
        For i As Integer = 0 To resources.Length - 1 Step 2
            Scalar("INSERT INTO theatre_booking_resource (tb_slno, tbc_type, tbc_code) VALUES (@p0, @p1, @p2)", slno, resources(i), resources(i + 1))
        Next
        Return slno
    End Function

End Module
