Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>One approver's action on one PO: approve at ApprovingLevel, or reject.</summary>
    Public Class POApprove
        Public Property POC_SLNO As String
        Public Property PO_APPR_USR As String
        Public Property POC_APPREMARK As String
        Public Property TotApprovalLevel As Integer
        Public Property AppCompletedLevel As Integer
        Public Property Rejected As Boolean
        Public Property ApprovingLevel As Integer
    End Class

End Namespace
