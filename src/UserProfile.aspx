<%@ Page  Language="vb" AutoEventWireup="false" Inherits="UserProfile" title="" MasterPageFile="~/MastersMenu.master" CodeFile="UserProfile.aspx.vb" %>
<%@  Import Namespace="CylazaFx40.Sysatro.CAS.Core.Lib" %>

<%@ Register Assembly="System.Web.Extensions, Version=4.0.0.0, Culture=neutral, PublicKeyToken=31BF3856AD364E35"
    Namespace="System.Web.UI" TagPrefix="asp" %>
<asp:Content ID="Content1" ContentPlaceHolderID="head" runat="Server">
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server"> 
    <asp:ScriptManager ID="ScriptManager1" runat="server">
    </asp:ScriptManager>
        <center>
        <asp:UpdateProgress ID="UpdateProgress1" runat="server">
                <ProgressTemplate>
                    <div class="divLoadStatus">Processing.. Pelase Wait...</div>
                </ProgressTemplate>
            </asp:UpdateProgress>
            <asp:UpdatePanel ID="UpdatePanel1" runat="server">
                <ContentTemplate>  
                <div class="divMessage" id="divMessage"></div>
            <div id="divEntryForm" runat="server" class="divReportForm" style="width:550px;" visible="false">
            <table cellspacing="0" cellpadding="2px" style="width:100%">
                <thead >
                    <tr >
                        <td class="thReportFormHead">
                            <label id="lblReportTitle" runat="server">User Profile</label>
                        </td>
                    </tr>
                </thead>
                <tbody class="tbReportFormContent">
                    <tr>
                        <td>
                            <table class="tbReportForm">
                            <tr>
                                 <td colspan="3">&nbsp;</td>
                            </tr>
                            <tr >
                                 <td class="tdReportForm1" >User Name : </td >
                                 <td  class="tdReportForm2">
                                         <input type="text" id="txt_UserName" runat="server" maxlength="30" size="50" value="" required autofocus/>
                                 </td>
                                 <td>&nbsp;</td>
                                 </tr>
                                 <tr >
                                         <td class="tdReportForm1" >Short Name :</td>
                                         <td class="tdReportForm2">
                                                 <input type="text" id="txt_UserShortName" runat="server" maxlength="15" size="15" value="" required/>
                                         </td>
                                         <td>&nbsp;</td>
                                 </tr>
                                <tr >
                                         <td class="tdReportForm1" >Designation :</td>
                                         <td class="tdReportForm2">
                                                 <input type="text" id="txt_UserDesignation" runat="server" maxlength="30" size="50" value=""/>
                                         </td>
                                         <td>&nbsp;</td>
                                 </tr>
                                 <tr >
                                         <td class="tdReportForm1" >Email :</td>
                                         <td class="tdReportForm2">
                                                 <input type="text" id="txt_UserEmail" runat="server" maxlength="30" size="50" value=""/>
                                         </td>
                                         <td>&nbsp;</td>
                                 </tr>  
                                 <tr >
                                         <td class="tdReportForm1" >Mobile No :</td>
                                         <td class="tdReportForm2">
                                                 <input type="text" id="txt_UserMobileNo" runat="server" maxlength="30" size="50" value=""/>
                                         </td>
                                         <td>&nbsp;</td>
                                 </tr>
                                <tr>
                                        <td class="tdReportForm1" >Password :</td>
                                        <td class="tdReportForm2 checkBoxStyle">
                                                <input type="password" id="txt_UserPassword" runat="server" maxlength="30" size="30" value=""/>
                                 <asp:CheckBox ID="chkResetPassword" runat="server" 
                                                         class="checkBoxStyle" Text="  Reset Password" AutoPostBack="True" Checked="False" /> 
                                         </td>
                                         <td>&nbsp;</td>
                                </tr>  
                               <tr>
                                        <td class="tdReportForm1" >User Group :</td>
                                        <td class="tdReportForm2">
                                                <asp:DropDownList runat="server" ID="cmbUserGroup" Width="192px" required />
                                         </td>
                                         <td>&nbsp;</td>
                                </tr>
                                <tr>
                                        <td class="tdReportForm1" >Active :</td>
                                        <td class="tdReportForm2">
                                                <input type="checkbox" id="chk_Active" runat="server" checked title=""/>
                                         </td>
                                         <td>&nbsp;</td>
                                </tr>
                                <tr>
                                         <td colspan="3">&nbsp;</td>
                                </tr>
                           </table>  
                        </td>
                    </tr>   
                    <tr class="tr_Hidden">
                        <td colspan="5" style="text-align:center;">
                            <input type="hidden" id="hdnSerialNo" runat="server" value=""/>                     
                            <asp:Button ID="cmdSave" runat="server" Text="Save" class="btnNormal" 
                                 />						
                            <asp:Button ID="cmdDelete" runat="server" Text="Delete" class="btnNormal" 
                                 OnClientClick="return Delete()"
                                 />
                            
                            <asp:Button ID="cmdClose" runat="server" Text="Close" class="btnNormal" 
                                 UseSubmitBehavior="false"/>
                        </td>
                    </tr>
                </tbody>
            </table>
        </div>
            <div id="divView" runat="server" class="divReportForm" style="width:80%;">
            <table cellspacing="0" cellpadding="2px" style="width:100%">
                <thead >
                    <tr >
                        <td class="thReportFormHead">
                            <label id="lblViewTitle" runat="server">User Profile</label>
                        </td>
                    </tr>
                </thead>
                <tbody class="tbReportFormContent">
                    <tr>
                        <td>
                            <table class="tbReportForm" >
                                <tr>
                                         <td colspan="3">&nbsp;</td>
                                </tr>                                          
                                <tr> 
                                        <td style="padding-left:5px;">
                                         <input type="text" id="txtSearch1" runat="server" style="margin-left:5px;" maxlength="30" name="txtSearch1" placeholder="User Name" onclick="return txtSearch1_onclick()"/> 
							<input type="text" id="txtSearch2" runat="server" style="margin-left:5px;" maxlength="30" name="txtSearch2" placeholder="Short Name" onclick="return txtSearch2_onclick()"/> 
                                        
                                        <asp:Button ID="btnSearch" runat="server" class="btnNormal" Text="Search"/>                                      
                                        <asp:Button ID="btnAddNew" runat="server" class="btnNormal" Text="Add" style="float:right"/>
                                        <input type="hidden" id="TxtInit" runat="server" style="size:10;width:36px;" name="TxtInit"/>
                                        </td>
                                         
                                </tr>
                                <tr>
					                <td colspan="3">&nbsp;
					                </td>
				                </tr>
                            </table>
                            <table  width="100%">
                                <tr>
                                    <td>
                                        <asp:GridView ID="grdList" runat="server" CssClass="grdDetails" AutoGenerateColumns="false" 
                                            BorderStyle="None" CellSpacing="1" AllowPaging="True" PageSize="12" 
                                            Width="98%">
                                            <AlternatingRowStyle CssClass="grdAltItemStyle"  />
                                            <RowStyle CssClass="grdItemStyle"  />
                                            <HeaderStyle CssClass="grdHeader" />                                        
                                            <PagerSettings Mode ="NumericFirstLast" FirstPageText="First" 
                                                NextPageText="Next" PreviousPageText="Prev." LastPageText="Last" />
                                             <PagerStyle CssClass="pgr"  /> 
                                            <Columns>                                               
                                               <asp:TemplateField HeaderStyle-Width="24px" ItemStyle-HorizontalAlign="Right">                                                  
                                                    <ItemTemplate>
                                                            <asp:ImageButton ID="imgEdit" runat="server" ToolTip="Edit" 
                                                                   ImageUrl="img/Edit.png" Width="12px" Height="12px" 
                                                                   style="border:none;" CommandName="EditItem" CommandArgument='<%# Convert.ToString(DataBinder.Eval(Container, "DataItem.UserCode"), _
                                                                                                   Globalization.CultureInfo.CurrentCulture) %>'/>                                                           
                                                        </ItemTemplate>
                                                </asp:TemplateField>
                                                <asp:BoundField DataField="UserName" HeaderText="User Name" 
                                                    HeaderStyle-HorizontalAlign="Left" />
                                                <asp:BoundField DataField="UserShortName" HeaderText="Short Name" 
                                                    HeaderStyle-HorizontalAlign="Left" />
                                                     <asp:BoundField DataField="UserDesignation" HeaderText="Designation" 
                                                    HeaderStyle-HorizontalAlign="Left" />
												<asp:BoundField DataField="UserEmail" HeaderText="Email" 
                                                    HeaderStyle-HorizontalAlign="Left" />
												<asp:BoundField DataField="UserMobileNo" HeaderText="Mobile No" 
                                                    HeaderStyle-HorizontalAlign="Left" />
                                                <asp:BoundField DataField="GroupCode" HeaderText="Group Code" 
                                                    HeaderStyle-HorizontalAlign="Left" Visible="False" />
                                                <asp:BoundField DataField="GroupName" HeaderText="Group Name" 
                                                    HeaderStyle-HorizontalAlign="Left" />
                                                <asp:BoundField DataField="Active" HeaderText="Active" 
                                                    HeaderStyle-HorizontalAlign="Left" />
                                            </Columns>
                                        </asp:GridView>
                                    </td>
                                </tr> 
                                <tr class="tr_Hidden">
                                    <td style="padding-left:5px;">
                                        
                                    </td>                                    
                                </tr>                                         
                            </table>
                        </td>
                    </tr>                       
                </tbody>
            </table>
        </div>
                </ContentTemplate>
            </asp:UpdatePanel>
        </center>    
</asp:Content>
