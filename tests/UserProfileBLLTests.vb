Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports Mono.Data.Sqlite

''' <summary>
''' All tests here write to the shared database, so each one uses names of its own, starting with
''' "Bll ...", so that results never mix with other tests.
''' </summary>
<Collection("Site")>
Public Class UserProfileBLLTests
    Private ReadOnly bll As New UserProfileBLL

    ''' <summary>
    ''' Asking for the Site makes xUnit build it, along with its database and DataDirectory, before
    ''' any test in this class runs.
    ''' </summary>
    Public Sub New(ByVal site As Site)
    End Sub

    ''' <summary>
    ''' Creates the user and reads it back by its exact name to learn the UserCode the database gave
    ''' it. Group "2" is the group that the columns test expects to be named Managers.
    ''' </summary>
    Private Function NewUser(ByVal name As String, Optional ByVal shortName As String = "", Optional ByVal password As String = "") As UserProfileDto
        Dim dto As New UserProfileDto With {.UserName = name, .UserShortName = shortName, .UserDesigCode = "Clerk", .UserPassword = password, .GroupCode = "2", .Active = True, .EditDate = Today}
        bll.Create(dto)
        Dim cr As New Criteria
        cr.Add("UserName", "=", name, "")
        Return bll.Retrieve(cr)(0)
    End Function

    ''' <summary>
    ''' Reads the column directly, because Retrieve never fills UserPassword.
    ''' </summary>
    Friend Shared Function StoredPassword(ByVal userCode As Integer) As String
        Using cn As New SqliteConnection(Configuration.ConfigurationManager.ConnectionStrings("CAS").ConnectionString),
              cmd As New SqliteCommand("SELECT UserPassword FROM UserProfile WHERE UserCode = @p0", cn)
            cmd.Parameters.AddWithValue("@p0", userCode)
            cn.Open()
            Return cmd.ExecuteScalar().ToString
        End Using
    End Function

    <Fact>
    Public Sub SearchMatchesLikeAsContainsAndEqualsExactlyJoinedByAnd()
        NewUser("Bll Search Alpha", "bsa")
        NewUser("Bll Search Beta", "bsb")
        Dim cr As New Criteria
        ' Like becomes %search al%, which matches Alpha but not Beta, and it matches even though
        ' the case differs from the stored name.
        cr.Add("UserName", "Like", "search al", "")
        Assert.Equal({"Bll Search Alpha"}, bll.RetrieveAsDt(cr).Rows.Cast(Of DataRow).Select(Function(r) r("UserName")))
        cr = New Criteria
        ' "=" needs the whole value, so the partial name "Bll Search" matches no user.
        cr.Add("UserName", "=", "Bll Search", "")
        Assert.Empty(bll.Retrieve(cr))
        cr = New Criteria
        cr.Add("UserName", "Like", "Bll Search", "")
        ' The empty joiner becomes AND: the Like matches both users, and the short name narrows
        ' the result to Beta.
        cr.Add("UserShortName", "=", "bsb", "")
        Assert.Equal("Bll Search Beta", bll.Retrieve(cr).Single.UserName)
    End Sub

    <Fact>
    Public Sub UpdateStoresThePasswordOnlyWhenResetPassword()
        Dim dto As UserProfileDto = NewUser("Bll Update", password:="first")
        dto.UserEmail = "u@example.org"
        ' ResetPassword is still False, so "ignored" must not be stored, while the new email must
        ' be.
        dto.UserPassword = "ignored"
        bll.Update(dto)
        Assert.Equal("first", StoredPassword(dto.UserCode))
        dto.ResetPassword = True
        dto.UserPassword = "second"
        bll.Update(dto)
        Assert.Equal("second", StoredPassword(dto.UserCode))
        Dim cr As New Criteria
        ' Criteria.Add takes a String, so the UserCode is passed as text.
        cr.Add("UserCode", "=", dto.UserCode, "")
        Assert.Equal("u@example.org", bll.Retrieve(cr)(0).UserEmail)
    End Sub

    <Fact>
    Public Sub DeleteRemovesThatUserOnly()
        Dim gone As UserProfileDto = NewUser("Bll Delete Gone")
        NewUser("Bll Delete Kept")
        bll.Delete(gone.UserCode)
        Dim cr As New Criteria
        cr.Add("UserName", "Like", "Bll Delete", "")
        ' Only the second user is left under the shared "Bll Delete" prefix.
        Assert.Equal("Bll Delete Kept", bll.Retrieve(cr).Single.UserName)
    End Sub

    <Fact>
    Public Sub RetrieveAsDtGivesTheGridItsColumnsWithDesignationAndGroupName()
        NewUser("Bll Columns")
        ' DataTable.Select filters the full unfiltered result in memory.
        Dim row As DataRow = bll.RetrieveAsDt().Select("UserName = 'Bll Columns'").Single
        Assert.Equal({"UserCode", "UserName", "UserShortName", "UserDesignation", "UserEmail", "UserMobileNo", "GroupCode", "GroupName", "Active"},
                     row.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal("Clerk", row("UserDesignation"))
        Assert.Equal("Managers", row("GroupName"))
        ' NewUser never sets an email, so the "" default is what gets stored and read back.
        Assert.Equal("", NewUser("Bll Columns Empty").UserEmail)
    End Sub
End Class
