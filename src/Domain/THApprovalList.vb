Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>One resource line of a theatre booking, as the approval screen marks it.</summary>
    Public Class THApprovalList
        Public Property TB_SLNO As String
        Public Property TBC_TYPE As String
        Public Property User_CODE As String
        Public Property TBC_APPROVED As String
        Public Property TBC_APPROVEDBY As String
    End Class

End Namespace
