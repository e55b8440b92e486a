Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain

'   The jobs of UserProfile.aspx, through the running site over HTTP, signed in through the stand-in
<Collection("Site")>
Public Class UserProfilePageTests
    Private ReadOnly site As Site

    Public Sub New(ByVal site As Site)
        Me.site = site
    End Sub

    Private Function SignedIn() As Browser
        ' Each call is a new Browser with new cookies, and so a new session signed in as user code
        ' 1.
        Return New Browser(site, "SignIn.aspx?UserCode=1")
    End Function

    Private Shared Function Message(ByVal html As String) As String
        ' The page shows its messages through a script call $('#divMessage').html('...'). This
        ' takes the text from that call, and gives "" when the page has none.
        Return Text.RegularExpressions.Regex.Match(html, "\$\('#divMessage'\)\.html\('([^']*)'\)").Groups(1).Value
    End Function

    '   Adds a user through the page's Add and Save
    Private Shared Function Add(ByVal page As Browser, ByVal userName As String, Optional ByVal shortName As String = "s") As String
        ' The form only appears after Add, so that post must come first. Group "3" is the group
        ' that the list test expects to show as Operators.
        page.Post("btnAddNew", "Add")
        Return page.Post("txt_UserName", userName, "txt_UserShortName", shortName, "txt_UserPassword", "pw", "cmbUserGroup", "3", "cmdSave", "Save")
    End Function

    Private Shared Function Stored(ByVal userName As String) As UserProfileDto
        Dim cr As New Criteria
        cr.Add("UserName", "=", userName, "")
        ' SingleOrDefault gives Nothing when the user is gone and throws if the name is stored
        ' twice.
        Return New UserProfileBLL().Retrieve(cr).SingleOrDefault
    End Function

    <Fact>
    Public Sub WithNobodySignedInThePageSendsToErrorFormSessionExpired()
        ' A new browser has no UserCode in its session.
        Dim page As New Browser(site, "UserProfile.aspx")
        Assert.Contains("Session Expired.", page.Html)
        Assert.DoesNotContain("grdList", page.Html)
    End Sub

    <Fact>
    Public Sub ListShowsTheUsersWithTheirColumnsAndFillsTheUserGroups()
        Add(SignedIn(), "Page List User")
        ' The user was added in a different session, so the list must come from the database
        ' rather than from session state.
        Dim page As Browser = SignedIn()
        Assert.Contains("Page List User", page.Listed)
        For Each header As String In {"User Name", "Short Name", "Designation", "Email", "Mobile No", "Group Name", "Active"}
            Assert.Contains("<th align=""left"" scope=""col"">" & header & "</th>", page.Html)
        Next
        ' The user added with group 3 is listed by group name and with Active True.
        Assert.Contains("<td>Operators</td><td>True</td>", page.Html)
        page.Post("btnAddNew", "Add")
        Assert.Contains(">Managers</option>", page.Html)
    End Sub

    <Fact>
    Public Sub PagerMovesBetweenPagesOfTwelve()
        Dim bll As New UserProfileBLL
        ' Thirteen users give one full page of twelve plus one row on page two. The zero-padded
        ' numbers make UserName order match numeric order.
        For i As Integer = 1 To 13
            bll.Create(New UserProfileDto With {.UserName = "Page Paging " & i.ToString("00"), .GroupCode = "1", .Active = True})
        Next
        Dim page As Browser = SignedIn()
        ' The search keeps other tests' users off these pages.
        page.Post("txtSearch1", "Page Paging", "btnSearch", "Search")
        Assert.Equal(Enumerable.Range(1, 12).Select(Function(i) "Page Paging " & i.ToString("00")), page.Listed)
        ' "Page$2" is the grid pager's event argument for page 2.
        page.PostBack("grdList", "Page$2")
        Assert.Equal({"Page Paging 13"}, page.Listed)
        page.PostBack("grdList", "Page$1")
        Assert.Equal(12, page.Listed.Length)
    End Sub

    <Fact>
    Public Sub SearchListsUserNameMatchesElseShortNameMatchesAndFocusesTheSearchBox()
        Dim page As Browser = SignedIn()
        Add(page, "Page Search Xylo", "qqshort")
        Add(page, "Page Search Other", "zzshort")
        ' txtSearch1 searches user names with a case-insensitive Like, so "search xy" matches only
        ' "Page Search Xylo".
        page.Post("txtSearch1", "search xy", "btnSearch", "Search")
        Assert.Equal({"Page Search Xylo"}, page.Listed)
        Assert.Contains("WebForm_AutoFocus('ctl00_ContentPlaceHolder1_txtSearch1')", page.Html)
        ' txtSearch1 is cleared, so the short-name search in txtSearch2 decides the list.
        page.Post("txtSearch1", "", "txtSearch2", "zzsh", "btnSearch", "Search")
        Assert.Equal({"Page Search Other"}, page.Listed)
        Assert.Contains("WebForm_AutoFocus('ctl00_ContentPlaceHolder1_txtSearch2')", page.Html)
        ' Sending ScriptManager1 makes this a partial postback of UpdatePanel1, and that kind of
        ' reply names the focused control in its "|focus||id|" entry.
        page.Post("ScriptManager1", Browser.Prefix & "UpdatePanel1|" & Browser.Prefix & "btnSearch", "txtSearch1", "xylo", "btnSearch", "Search")
        Assert.Contains("|focus||ctl00_ContentPlaceHolder1_txtSearch1|", page.Html)
    End Sub

    <Fact>
    Public Sub AddShowsAnEmptyFormWithoutDeleteAndSaveCreatesTheUser()
        Dim page As Browser = SignedIn()
        page.Post("btnAddNew", "Add")
        Assert.True(page.Shows("cmdSave"))
        Assert.False(page.Shows("cmdDelete"))
        Assert.Contains("value=""""", page.Input("txt_UserName"))
        page.Post("txt_UserName", "Page Add", "txt_UserShortName", "pa", "txt_UserDesignation", "Clerk", "txt_UserEmail", "pa@example.org",
                  "txt_UserMobileNo", "555", "txt_UserPassword", "secret", "cmbUserGroup", "2", "cmdSave", "Save")
        Assert.Equal("User Profile Saved.", Message(page.Html))
        Assert.Contains("Page Add", page.Listed)
        Dim dto As UserProfileDto = Stored("Page Add")
        Assert.Equal({"pa", "Clerk", "pa@example.org", "555", "2"}, {dto.UserShortName, dto.UserDesigCode, dto.UserEmail, dto.UserMobileNo, dto.GroupCode})
        ' The password is read directly, because Stored never carries it.
        Assert.Equal("secret", UserProfileBLLTests.StoredPassword(dto.UserCode))
    End Sub

    <Fact>
    Public Sub EditOpensTheUserAndSaveUpdatesItKeepingThePassword()
        Dim page As Browser = SignedIn()
        Add(page, "Page Edit", "pe")
        page.Edit("Page Edit")
        Assert.Contains("value=""pe""", page.Input("txt_UserShortName"))
        ' When a user is opened for editing, the password box is disabled, so Browser leaves it
        ' out of later posts.
        Assert.Contains("disabled=", page.Input("txt_UserPassword"))
        Assert.True(page.Shows("cmdDelete"))
        page.Post("txt_UserShortName", "pe2", "cmdSave", "Save")
        Assert.Equal("User Profile Saved.", Message(page.Html))
        Assert.Equal("pe2", Stored("Page Edit").UserShortName)
        ' The stored password is still the "pw" that Add gave.
        Assert.Equal("pw", UserProfileBLLTests.StoredPassword(Stored("Page Edit").UserCode))
    End Sub

    <Fact>
    Public Sub ResetPasswordEnablesTheBoxAndSaveStoresItButNotAnEmptyOne()
        Dim page As Browser = SignedIn()
        Add(page, "Page Reset")
        Dim userCode As Integer = Stored("Page Reset").UserCode
        page.Edit("Page Reset")
        ' Posts the way the check box's __doPostBack does, with the box ticked.
        page.PostBack("chkResetPassword", "", "chkResetPassword", "on")
        Assert.DoesNotContain("disabled=", page.Input("txt_UserPassword"))
        ' Nothing drops the field, the way a browser sends an unticked box. The password box must
        ' then come back disabled and without the typed text.
        page.PostBack("chkResetPassword", "", "txt_UserPassword", "typed", "chkResetPassword", Nothing)
        Assert.Contains("disabled=", page.Input("txt_UserPassword"))
        Assert.DoesNotContain("typed", page.Input("txt_UserPassword"))
        page.PostBack("chkResetPassword", "", "chkResetPassword", "on")
        ' The box is ticked again but the password is empty, so the save is refused and the short
        ' name keeps its "s".
        page.Post("txt_UserShortName", "changed", "cmdSave", "Save")
        Assert.Equal("Please give User Password", Message(page.Html))
        Assert.Equal("s", Stored("Page Reset").UserShortName)
        page.Post("txt_UserPassword", "newpw", "cmdSave", "Save")
        Assert.Equal("User Profile Saved.", Message(page.Html))
        Assert.Equal("newpw", UserProfileBLLTests.StoredPassword(userCode))
        page.Edit("Page Reset")
        ' Opening the user again shows the reset box unticked.
        Assert.DoesNotContain("checked=", page.Input("chkResetPassword"))
    End Sub

    <Fact>
    Public Sub DeleteAsksTheBrowserThenRemovesTheUser()
        Dim page As Browser = SignedIn()
        Add(page, "Page Delete")
        page.Edit("Page Delete")
        ' Delete goes through a script confirm. Browser runs no scripts, so the post below sends
        ' the click directly.
        Assert.Contains("onclick=""return Delete();", page.Input("cmdDelete"))
        Assert.Contains("return confirm(", page.Html)
        page.Post("cmdDelete", "Delete")
        Assert.Equal("User Profile Deleted.", Message(page.Html))
        Assert.DoesNotContain("Page Delete", page.Listed)
        Assert.Null(Stored("Page Delete"))
    End Sub

    <Fact>
    Public Sub CloseLeavesTheFormForTheList()
        Dim page As Browser = SignedIn()
        Add(page, "Page Close")
        page.Edit("Page Close")
        ' The Close control posts through __doPostBack with no argument.
        page.PostBack("cmdClose", "")
        Assert.False(page.Shows("cmdSave"))
        Assert.Contains("Page Close", page.Listed)
    End Sub

    <Fact>
    Public Sub ASaveErrorIsShownInTheMessageArea()
        Dim page As Browser = SignedIn()
        Add(page, "Page Message")
        ' A second user with the same name fails on the database's UNIQUE constraint. The page
        ' shows that error text and keeps the form open.
        Add(page, "Page Message")
        Assert.Contains("UNIQUE constraint failed", Message(page.Html))
        Assert.True(page.Shows("cmdSave"))
    End Sub
End Class
