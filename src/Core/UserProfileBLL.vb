Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core

    Public Class UserProfileBLL

        Public Sub Create(ByVal dto As UserProfileDto)
            ' The nine values fill @p0 to @p8 in this order, and UserDesigCode goes into the
            ' UserDesignation column. UserCode is left out of the insert, so callers find the new
            ' row again by other fields.
            Execute("INSERT INTO UserProfile (UserName, UserShortName, UserDesignation, UserEmail, UserMobileNo, GroupCode, Active, EditDate, UserPassword)" &
                    " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                    dto.UserName, dto.UserShortName, dto.UserDesigCode, dto.UserEmail, dto.UserMobileNo, dto.GroupCode, dto.Active, dto.EditDate, dto.UserPassword)
        End Sub

        '   The stored password changes only when dto.ResetPassword is set
        Public Sub Update(ByVal dto As UserProfileDto)
            ' @p8 carries the ResetPassword flag into the CASE: when it is False the column keeps
            ' its old value. For example, an Update with UserPassword "ignored" and no reset still
            ' leaves "first" stored. @p10 picks the row by UserCode.
            Execute("UPDATE UserProfile SET UserName = @p0, UserShortName = @p1, UserDesignation = @p2, UserEmail = @p3, UserMobileNo = @p4, GroupCode = @p5, Active = @p6, EditDate = @p7," &
                    " UserPassword = CASE WHEN @p8 THEN @p9 ELSE UserPassword END WHERE UserCode = @p10",
                    dto.UserName, dto.UserShortName, dto.UserDesigCode, dto.UserEmail, dto.UserMobileNo, dto.GroupCode, dto.Active, dto.EditDate, dto.ResetPassword, dto.UserPassword, dto.UserCode)
        End Sub

        Public Sub Delete(ByVal UserCode As Integer)
            ' A code that matches no row deletes nothing and raises no error.
            Execute("DELETE FROM UserProfile WHERE UserCode = @p0", UserCode)
        End Sub

        ''' <summary>
        ''' Maps the rows of RetrieveAsDt, so it keeps the same filter and UserName order. GroupName
        ''' is dropped, and UserPassword is never read, so it stays "".
        ''' </summary>
        Public Function Retrieve(ByVal cr As Criteria) As List(Of UserProfileDto)
            Dim list As New List(Of UserProfileDto)
            For Each row As DataRow In RetrieveAsDt(cr).Rows
                Dim dto As New UserProfileDto
                dto.UserCode = row("UserCode")
                ' ToString turns a database null into "", so an email that was never set comes
                ' back as "".
                dto.UserName = row("UserName").ToString
                dto.UserShortName = row("UserShortName").ToString
                dto.UserDesigCode = row("UserDesignation").ToString
                dto.UserEmail = row("UserEmail").ToString
                dto.UserMobileNo = row("UserMobileNo").ToString
                dto.GroupCode = row("GroupCode").ToString
                dto.Active = row("Active")
                list.Add(dto)
            Next
            Return list
        End Function

        '   The users with their group's name, as the list shows them
        Public Function RetrieveAsDt(Optional ByVal cr As Criteria = Nothing) As DataTable
            ' The LEFT JOIN keeps users whose GroupCode matches no group, and their GroupName is
            ' then null.
            Dim sql As String = "SELECT u.UserCode, u.UserName, u.UserShortName, u.UserDesignation, u.UserEmail, u.UserMobileNo, u.GroupCode, g.GroupName, u.Active" &
                                " FROM UserProfile u LEFT JOIN UserGroup g ON g.GroupCode = u.GroupCode"
            Dim values As New List(Of Object)
            ' With no criteria there is no WHERE clause, so every user is returned.
            If cr IsNot Nothing Then
                For Each item As String() In cr.Items
                    Dim value As String = item(2)
                    ' The operator is tested without regard to case. A Like value is wrapped as
                    ' %value%, so "search al" matches "Bll Search Alpha".
                    If item(1).ToUpper = "LIKE" Then value = "%" & value & "%"
                    ' The first item opens the WHERE clause and its joiner is ignored; each later
                    ' item joins with its own word, or with AND when that word is "". For example,
                    ' (UserName, Like) followed by (UserShortName, =) gives " WHERE UserName Like
                    ' @p0 AND UserShortName = @p1". The field and operator go into the SQL text as
                    ' given, and only the value is bound.
                    sql &= If(values.Count = 0, " WHERE ", " " & If(item(3) = "", "AND", item(3)) & " ") & item(0) & " " & item(1) & " @p" & values.Count
                    values.Add(value)
                Next
            End If
            Return Query(sql & " ORDER BY u.UserName", values)
        End Function
    End Class
End Namespace
