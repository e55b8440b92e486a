Imports System.Web
Imports System.Web.Mail
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

''' <summary>
''' Maintains user profiles on one page that switches between a searchable grid (divView) and an
''' entry form (divEntryForm) by toggling their visibility. The hidden TxtInit field carries the
''' state between postbacks: it holds the user code of the record loaded into the form, and an empty
''' value marks a new entry. Save uses that value to choose Create or Update, and Delete acts only
''' when it is set. Editing a grid row calls FillForm. Save, Delete and Close each hide the form,
''' rebind the grid through LoadData and show it again. Feedback goes to the browser as a registered
''' jQuery script that writes into #divMessage.
''' </summary>
Public Class UserProfile
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents UpdateProgress1 As Global.System.Web.UI.UpdateProgress
    Protected WithEvents lblReportTitle As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txt_UserName As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txt_UserShortName As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txt_UserDesignation As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txt_UserEmail As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txt_UserMobileNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txt_UserPassword As Global.System.Web.UI.HtmlControls.HtmlInputPassword
    Protected WithEvents chkResetPassword As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents cmbUserGroup As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents chk_Active As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents hdnSerialNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents cmdSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdDelete As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdClose As Global.System.Web.UI.WebControls.Button
    Protected WithEvents divEntryForm As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblViewTitle As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtSearch1 As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSearch2 As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnSearch As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnAddNew As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Empty string means a new record, and FillForm stores the user code here, so every Save and
    ''' Delete reads this to decide what to act on.
    ''' </summary>
    Protected WithEvents TxtInit As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents grdList As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents divView As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    ''' <summary>
    ''' CType throws InvalidCastException if the context profile is not a DefaultProfile.
    ''' </summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    Protected Overloads Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Session("UserCode") is read late-bound, so .length is resolved at run time.
        ' Response.Redirect with one argument ends the response, so the rest of the page does not
        ' run for an expired session.
        If Session("UserCode") Is Nothing OrElse Session("UserCode").length <= 0 Then
            Response.Redirect("ErrorForm.aspx?Message=Session Expired.")
        End If

        ' Only the first request binds the grid and the group list. On postbacks both are restored
        ' from view state, so the current dropdown selection is not reset.
        If Not IsPostBack Then
            LoadData()
            FillCombo()
        End If
    End Sub

    Protected Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim dto As New UserProfileDto
        Dim bll As New UserProfileBLL
        Try

            ' This check runs before either branch, so a reset with an empty password is rejected
            ' for both new and existing users.
            If chkResetPassword.Checked = True Then
                dto.ResetPassword = True ' Reset the Password
                If txt_UserPassword.Value.Trim.Length = 0 Then
                    ShowMessage(True, "Please give User Password", False)
                    txt_UserPassword.Focus()
                    Return
                End If
            Else
                dto.ResetPassword = False
            End If
            If TxtInit.Value = "" Then
                '   assinging data
                dto.UserName = txt_UserName.Value
                dto.UserShortName = txt_UserShortName.Value
                dto.UserDesigCode = txt_UserDesignation.Value
                dto.UserEmail = txt_UserEmail.Value
                ' For a new user the password is always taken from the field, whether or not the
                ' reset box is checked.
                dto.UserPassword = txt_UserPassword.Value
                dto.UserMobileNo = txt_UserMobileNo.Value
                dto.GroupCode = cmbUserGroup.SelectedValue
                dto.Active = chk_Active.Checked
                dto.EditDate = Today
                '   Calling Respective Methods--Insert or update
                bll.Create(dto)
            Else
                '   assinging data
                dto.UserName = txt_UserName.Value
                dto.UserShortName = txt_UserShortName.Value
                dto.UserDesigCode = txt_UserDesignation.Value
                dto.UserEmail = txt_UserEmail.Value
                ' For an existing user the password is copied only on reset. Otherwise
                ' UserPassword keeps its DTO default, and ResetPassword is False alongside it.
                If chkResetPassword.Checked = True Then
                    dto.UserPassword = txt_UserPassword.Value
                End If
                dto.UserMobileNo = txt_UserMobileNo.Value
                dto.GroupCode = cmbUserGroup.SelectedValue
                dto.Active = chk_Active.Checked
                dto.EditDate = Today
                ' Val reads the leading number, so "42" gives 42 and non-numeric text gives 0.
                dto.UserCode = Val(TxtInit.Value)
                '   Calling Respective Methods--Insert or update
                bll.Update(dto)
            End If

            ' The grid is rebound before it is shown, so it reflects the saved row and still
            ' applies the current search text.
            divEntryForm.Visible = False
            LoadData()
            divView.Visible = True
            ShowMessage(True, "User Profile Saved.", True)

        Catch ex As Exception
            ' AutoHide is False, so error messages stay visible instead of fading after three
            ' seconds.
            ShowMessage(True, ex.Message, False)
        End Try

    End Sub
    '   Grid popilating
    Private Sub LoadData()
        Dim dto As New UserProfileDto
        Dim bll As New UserProfileBLL
        Dim cr As Criteria
        cr = New Criteria
        '   Criteria
        If txtSearch1.Value.Trim.Length > 0 Then
            ' A name search takes precedence. When both boxes are filled, the short-name box is
            ' ignored.
            cr.Add("UserName", "Like", txtSearch1.Value, "")
        Else
            If txtSearch2.Value.Trim.Length > 0 Then
                cr.Add("UserShortName", "Like", txtSearch2.Value, "")
            End If
        End If
        ' Either box having text selects the filtered query. For example, an empty first box and
        ' "ab" in the second searches UserShortName Like "ab".
        If (txtSearch1.Value.Trim.Length > 0 Or txtSearch2.Value.Trim.Length > 0) Then
            grdList.DataSource = bll.RetrieveAsDt(cr)
        Else
            grdList.DataSource = bll.RetrieveAsDt()
        End If
        ' DataBind uses the current grdList.PageIndex, so the paging handler sets that index
        ' before calling here.
        grdList.DataBind()
    End Sub

    ''' <summary>
    ''' Takes the first row matching the user code, so a code with no match makes the (0) index
    ''' throw.
    ''' </summary>
    Private Sub FillForm(ByVal nId As String)
        Dim dto As New UserProfileDto
        Dim bll As New UserProfileBLL
        Dim cr As Criteria
        cr = New Criteria
        '   Criteria
        cr.Add("UserCode", "=", nId, "")
        '   Reading Data through Business Layer
        dto = bll.Retrieve(cr)(0)
        '   Data to Form
        txt_UserName.Value = dto.UserName.Trim
        txt_UserShortName.Value = dto.UserShortName.Trim
        txt_UserDesignation.Value = dto.UserDesigCode.Trim
        txt_UserEmail.Value = dto.UserEmail.Trim
        ' The password is disabled and blanked for existing users. It can only be re-enabled
        ' through the reset checkbox.
        txt_UserPassword.Disabled = True
        txt_UserPassword.Value = ""
        chkResetPassword.Checked = False

        txt_UserMobileNo.Value = dto.UserMobileNo.Trim
        cmbUserGroup.SelectedValue = dto.GroupCode
        chk_Active.Checked = dto.Active
        ' Setting TxtInit switches the next Save from Create to Update.
        TxtInit.Value = dto.UserCode
    End Sub

    ''' <summary>
    ''' Clear empties TxtInit, so the next Save creates a user. Delete is hidden because there is no
    ''' record to remove yet.
    ''' </summary>
    Protected Sub btnAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        divEntryForm.Visible = True
        divView.Visible = False
        cmdDelete.Visible = False
        Clear()
    End Sub

    Private Sub Clear()
        txt_UserName.Value = ""
        txt_UserShortName.Value = ""
        txt_UserDesignation.Value = ""
        txt_UserEmail.Value = ""
        txt_UserPassword.Value = ""
        txt_UserMobileNo.Value = ""
        ' An index of -1 clears the selection, so the list falls back to its first item.
        cmbUserGroup.SelectedIndex = -1
        ' New users default to active, and their password field is enabled because a password is
        ' always sent on create.
        chk_Active.Checked = True
        TxtInit.Value = ""
        txt_UserPassword.Disabled = False
        chkResetPassword.Checked = False
    End Sub

    ''' <summary>
    ''' The row's CommandArgument is passed to FillForm as the user code to load.
    ''' </summary>
    Protected Sub grdList_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles grdList.RowCommand
        If e.CommandName = "EditItem" Then
            divView.Visible = False
            divEntryForm.Visible = True
            FillForm(e.CommandArgument)
            ' Delete is shown only here, when an existing record is in the form.
            cmdDelete.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The page index must be set before LoadData rebinds, or the grid would redraw the old page.
    ''' </summary>
    Protected Sub grdList_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles grdList.PageIndexChanging
        grdList.PageIndex = e.NewPageIndex
        LoadData()
    End Sub

    ''' <summary>
    ''' Any unsaved edits in the form are discarded. The grid is refreshed with the current search.
    ''' </summary>
    Protected Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        divEntryForm.Visible = False
        LoadData()
        divView.Visible = True
    End Sub

    ''' <summary>
    ''' Items show GroupName and carry GroupCode as their value. FillForm later selects by
    ''' GroupCode, so a user's code must appear in this list.
    ''' </summary>
    Private Sub FillCombo()
        Dim dto As New UserGroupDto
        Dim bll As New UserGroupBLL
        '   preparing data table        
        cmbUserGroup.DataSource = bll.RetrieveAsDt
        cmbUserGroup.DataTextField = "GroupName"
        cmbUserGroup.DataValueField = "GroupCode"
        cmbUserGroup.DataBind()
    End Sub

    ''' <summary>
    ''' All messages share the script key "Message", so only the first registration in a request is
    ''' emitted. JavaScriptStringEncode escapes quotes so that a message like "can't" does not break
    ''' the single-quoted script literal.
    ''' </summary>
    Private Sub ShowMessage(ByVal Visible As Boolean, Optional ByVal sMessage As String = "", Optional ByVal AutoHide As Boolean = True)
        Dim sScript As String = ""
        If Visible = True Then
            sScript = "$('#divMessage').fadeIn('slow');"
            sScript = sScript + "$('#divMessage').html('" + HttpUtility.JavaScriptStringEncode(sMessage) + "');"
            If AutoHide = True Then
                ' A message with auto-hide stays on screen for 3000 ms before fading.
                sScript = sScript + "$('#divMessage').delay(3000).fadeOut('slow');"
            End If
        Else
            sScript = "$('#divMessage').hide('slow');"
        End If
        '   registering script to display or hides the sMessage
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "Message", sScript, True)
    End Sub

    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        LoadData()
        ' Focus follows the same rule LoadData uses for its filter. With both boxes empty, focus
        ' returns to the name box.
        If txtSearch1.Value.Trim.Length > 0 Then
            ScriptManager1.SetFocus(txtSearch1)
        Else
            If txtSearch2.Value.Trim.Length > 0 Then
                ScriptManager1.SetFocus(txtSearch2)
            Else
                ScriptManager1.SetFocus(txtSearch1)
            End If
        End If
    End Sub


    Protected Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        Try
            ' Nothing is deleted when no record is loaded, but the view still resets and the
            ' success message still shows.
            If TxtInit.Value <> "" Then
                Dim bll As New UserProfileBLL
                bll.Delete(Val(TxtInit.Value))
            End If
            ' The same hide, rebind, show sequence as Save removes the deleted row from the
            ' visible grid.
            divEntryForm.Visible = False
            LoadData()
            divView.Visible = True
            ShowMessage(True, "User Profile Deleted.", True)
        Catch ex As Exception
            ShowMessage(True, ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking clears the typed value, so Save never receives a stale password without the reset
    ''' flag.
    ''' </summary>
    Protected Sub chkResetPassword_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkResetPassword.CheckedChanged

        If chkResetPassword.Checked = True Then
            txt_UserPassword.Disabled = False
            txt_UserPassword.Focus()
        Else
            txt_UserPassword.Disabled = True
            txt_UserPassword.Value = ""
        End If
    End Sub
End Class
