Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Has no members; group rows reach callers as the DataTable from UserGroupBLL.RetrieveAsDt.
    ''' </summary>
    Public Class UserGroupDto
    End Class
End Namespace
