Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class userprofile_aspx
        Inherits Global.UserProfile

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/UserProfile.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(3) As String
                dependencies(0) = "~/UserProfile.aspx"
                dependencies(1) = "~/MastersMenu.master"
                dependencies(2) = "~/MastersMenu.master.vb"
                dependencies(3) = "~/UserProfile.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 630, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divLoadStatus"">Processing.. Pelase Wait...</div>" & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            UpdateProgress1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            ctrl.ID = "UpdateProgress1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblReportTitle() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            lblReportTitle = ctrl
            ctrl.ID = "lblReportTitle"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("User Profile"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxt_UserName() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txt_UserName = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_UserName"
            ctrl.MaxLength = 30
            ctrl.Size = 50
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("required", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxt_UserShortName() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txt_UserShortName = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_UserShortName"
            ctrl.MaxLength = 15
            ctrl.Size = 15
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("required", "")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxt_UserDesignation() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txt_UserDesignation = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_UserDesignation"
            ctrl.MaxLength = 30
            ctrl.Size = 50
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxt_UserEmail() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txt_UserEmail = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_UserEmail"
            ctrl.MaxLength = 30
            ctrl.Size = 50
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxt_UserMobileNo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txt_UserMobileNo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_UserMobileNo"
            ctrl.MaxLength = 30
            ctrl.Size = 50
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxt_UserPassword() As HtmlInputPassword
            Dim ctrl As HtmlInputPassword = New HtmlInputPassword()
            txt_UserPassword = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "password")
            ctrl.ID = "txt_UserPassword"
            ctrl.MaxLength = 30
            ctrl.Size = 30
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkResetPassword() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            chkResetPassword = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "chkResetPassword"
            ctrl.AutoPostBack = True
            ctrl.Text = "  Reset Password"
            ctrl.Checked = False
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "checkBoxStyle")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbUserGroup() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            cmbUserGroup = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmbUserGroup"
            ctrl.Width = New Unit(192.0R, UnitType.Pixel)
            CType(ctrl, IAttributeAccessor).SetAttribute("required", "")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchk_Active() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            chk_Active = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chk_Active"
            ctrl.Checked = True
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnSerialNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnSerialNo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            ctrl.ID = "hdnSerialNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdSave() As Button
            Dim ctrl As Button = New Button()
            cmdSave = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdSave"
            ctrl.Text = "Save"
            ctrl.CssClass = "btnNormal"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdDelete() As Button
            Dim ctrl As Button = New Button()
            cmdDelete = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdDelete"
            ctrl.Text = "Delete"
            ctrl.CssClass = "btnNormal"
            ctrl.OnClientClick = "return Delete()"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdClose() As Button
            Dim ctrl As Button = New Button()
            cmdClose = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdClose"
            ctrl.Text = "Close"
            ctrl.CssClass = "btnNormal"
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivEntryForm() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divEntryForm = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divEntryForm"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "divReportForm")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:550px;")
            ctrl.Visible = False
            Dim reportTitleLabel As HtmlGenericControl
            Dim activeCheck As HtmlInputCheckBox
            Dim serialNoHidden As HtmlInputHidden
            Dim saveButton, deleteButton, closeButton As Button
            Dim userNameInput, shortNameInput, designationInput, emailInput, mobileNoInput As HtmlInputText
            Dim passwordInput As HtmlInputPassword
            Dim resetPasswordCheck As CheckBox
            Dim userGroupList As DropDownList
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <table cellspacing=""0"" cellpadding=""2px"" style=""width:100%"">" & vbCrLf & "                <thead >" & vbCrLf & "                    <tr >" & vbCrLf & "                        <td class=""thReportFormHead"">" & vbCrLf & "                            "))
            reportTitleLabel = Me.__BuildControllblReportTitle()
            parser.AddParsedSubObject(reportTitleLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(630, 637, True))
            userNameInput = Me.__BuildControltxt_UserName()
            parser.AddParsedSubObject(userNameInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1267, 374, True))
            shortNameInput = Me.__BuildControltxt_UserShortName()
            parser.AddParsedSubObject(shortNameInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1641, 342, True))
            designationInput = Me.__BuildControltxt_UserDesignation()
            parser.AddParsedSubObject(designationInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1983, 343, True))
            emailInput = Me.__BuildControltxt_UserEmail()
            parser.AddParsedSubObject(emailInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2326, 343, True))
            mobileNoInput = Me.__BuildControltxt_UserMobileNo()
            parser.AddParsedSubObject(mobileNoInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2669, 338, True))
            passwordInput = Me.__BuildControltxt_UserPassword()
            parser.AddParsedSubObject(passwordInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
            resetPasswordCheck = Me.__BuildControlchkResetPassword()
            parser.AddParsedSubObject(resetPasswordCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3007, 385, True))
            userGroupList = Me.__BuildControlcmbUserGroup()
            parser.AddParsedSubObject(userGroupList)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3392, 285, True))
            activeCheck = Me.__BuildControlchk_Active()
            parser.AddParsedSubObject(activeCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3677, 425, True))
            serialNoHidden = Me.__BuildControlhdnSerialNo()
            parser.AddParsedSubObject(serialNoHidden)
            parser.AddParsedSubObject(New LiteralControl("                     " & vbCrLf & "                            "))
            saveButton = Me.__BuildControlcmdSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & "                            "))
            deleteButton = Me.__BuildControlcmdDelete()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                            "))
            closeButton = Me.__BuildControlcmdClose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4102, 280, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblViewTitle() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            lblViewTitle = ctrl
            ctrl.ID = "lblViewTitle"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("User Profile"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSearch1() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtSearch1 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left:5px;")
            ctrl.MaxLength = 30
            ctrl.Name = "txtSearch1"
            ctrl.ID = "txtSearch1"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "User Name")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "return txtSearch1_onclick()")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSearch2() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtSearch2 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left:5px;")
            ctrl.MaxLength = 30
            ctrl.Name = "txtSearch2"
            ctrl.ID = "txtSearch2"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Short Name")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "return txtSearch2_onclick()")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As Button
            Dim ctrl As Button = New Button()
            btnSearch = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSearch"
            ctrl.CssClass = "btnNormal"
            ctrl.Text = "Search"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnAddNew() As Button
            Dim ctrl As Button = New Button()
            btnAddNew = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnAddNew"
            ctrl.CssClass = "btnNormal"
            ctrl.Text = "Add"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float:right")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTxtInit() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            TxtInit = ctrl
            ctrl.ID = "TxtInit"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "size:10;width:36px;")
            ctrl.Name = "TxtInit"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grdAltItemStyle"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grdItemStyle"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grdHeader"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As PagerSettings)
            __ctrl.Mode = PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgEdit"
            ctrl.ToolTip = "Edit"
            ctrl.ImageUrl = "img/Edit.png"
            ctrl.Width = New Unit(12.0R, UnitType.Pixel)
            ctrl.Height = New Unit(12.0R, UnitType.Pixel)
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border:none;")
            ctrl.CommandName = "EditItem"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control12
            Return ctrl
        End Function

        Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As ImageButton = CType(sender, ImageButton)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.CommandArgument = Convert.ToString(DataBinder.Eval(container, "DataItem.UserCode"), Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim editButton As ImageButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            editButton = Me.__BuildControl__control12()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl("                                                           " & vbCrLf & "                                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As TableItemStyle)
            __ctrl.Width = New Unit(24.0R, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11), Nothing)
            Me.__BuildControl__control13(field.HeaderStyle)
            Me.__BuildControl__control14(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "UserName"
            field.HeaderText = "User Name"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "UserShortName"
            field.HeaderText = "Short Name"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "UserDesignation"
            field.HeaderText = "Designation"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "UserEmail"
            field.HeaderText = "Email"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "UserMobileNo"
            field.HeaderText = "Mobile No"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "GroupCode"
            field.HeaderText = "Group Code"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "GroupName"
            field.HeaderText = "Group Name"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "Active"
            field.HeaderText = "Active"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As DataControlFieldCollection)
            Dim editField As TemplateField = Me.__BuildControl__control10()
            __ctrl.Add(editField)
            Dim userNameField As BoundField = Me.__BuildControl__control15()
            __ctrl.Add(userNameField)
            Dim shortNameField As BoundField = Me.__BuildControl__control16()
            __ctrl.Add(shortNameField)
            Dim designationField As BoundField = Me.__BuildControl__control17()
            __ctrl.Add(designationField)
            Dim emailField As BoundField = Me.__BuildControl__control18()
            __ctrl.Add(emailField)
            Dim mobileNoField As BoundField = Me.__BuildControl__control19()
            __ctrl.Add(mobileNoField)
            Dim groupCodeField As BoundField = Me.__BuildControl__control20()
            __ctrl.Add(groupCodeField)
            Dim groupNameField As BoundField = Me.__BuildControl__control21()
            __ctrl.Add(groupNameField)
            Dim activeField As BoundField = Me.__BuildControl__control22()
            __ctrl.Add(activeField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlgrdList() As GridView
            Dim ctrl As GridView = New GridView()
            grdList = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "grdList"
            ctrl.Width = New Unit(98.0R, UnitType.Percentage)
            ctrl.CssClass = "grdDetails"
            ctrl.AutoGenerateColumns = False
            ctrl.BorderStyle = BorderStyle.None
            ctrl.CellSpacing = 1
            ctrl.AllowPaging = True
            ctrl.PageSize = 12
            Me.__BuildControl__control4(ctrl.AlternatingRowStyle)
            Me.__BuildControl__control5(ctrl.RowStyle)
            Me.__BuildControl__control6(ctrl.HeaderStyle)
            Me.__BuildControl__control7(ctrl.PagerSettings)
            Me.__BuildControl__control8(ctrl.PagerStyle)
            Me.__BuildControl__control9(ctrl.Columns)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivView() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divView = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divView"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "divReportForm")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:80%;")
            Dim viewTitleLabel As HtmlGenericControl
            Dim search1Input, search2Input As HtmlInputText
            Dim searchButton, addNewButton As Button
            Dim initHidden As HtmlInputHidden
            Dim listGrid As GridView
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <table cellspacing=""0"" cellpadding=""2px"" style=""width:100%"">" & vbCrLf & "                <thead >" & vbCrLf & "                    <tr >" & vbCrLf & "                        <td class=""thReportFormHead"">" & vbCrLf & "                            "))
            viewTitleLabel = Me.__BuildControllblViewTitle()
            parser.AddParsedSubObject(viewTitleLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4382, 488, True))
            search1Input = Me.__BuildControltxtSearch1()
            parser.AddParsedSubObject(search1Input)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            search2Input = Me.__BuildControltxtSearch2()
            parser.AddParsedSubObject(search2Input)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                        " & vbCrLf & "                                        "))
            searchButton = Me.__BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl("                                      " & vbCrLf & "                                        "))
            addNewButton = Me.__BuildControlbtnAddNew()
            parser.AddParsedSubObject(addNewButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            initHidden = Me.__BuildControlTxtInit()
            parser.AddParsedSubObject(initHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4870, 386, True))
            listGrid = Me.__BuildControlgrdList()
            parser.AddParsedSubObject(listGrid)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5256, 695, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim entryForm, viewForm As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                <div class=""divMessage"" id=""divMessage""></div>" & vbCrLf & "            "))
            entryForm = Me.__BuildControldivEntryForm()
            parser.AddParsedSubObject(entryForm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            viewForm = Me.__BuildControldivView()
            parser.AddParsedSubObject(viewForm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            UpdatePanel1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            ctrl.ID = "UpdatePanel1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim manager As ScriptManager
            Dim progress As UpdateProgress
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "    "))
            manager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <center>" & vbCrLf & "        "))
            progress = Me.__BuildControlUpdateProgress1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            panel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </center>    " & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As userprofile_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/MastersMenu.master"
            Me.InitializeCulture()
            Me.AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 152925144
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
