Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>The booking lines that one save of the approval screen marks approved.</summary>
    Public Class THApprovalDTO
        Public Property ItemList As List(Of THApprovalList) = New List(Of THApprovalList)
    End Class

End Namespace
