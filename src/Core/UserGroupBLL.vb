Namespace Cylaza.Sysatro.CAS.Core

    Public Class UserGroupBLL

        Public Function RetrieveAsDt() As DataTable
            ' There are no placeholders, so the values list is empty; the rows come sorted by
            ' GroupName.
            Return Query("SELECT GroupCode, GroupName FROM UserGroup ORDER BY GroupName", New Object() {})
        End Function
    End Class
End Namespace
