<%@ Page Language="C#" AutoEventWireup="false" Inherits="form_PhoneBook_SelContacteHR" %>
<%@ Register Assembly="AjaxControlToolkit" Namespace="AjaxControlToolkit" TagPrefix="cc1" %>
<!DOCTYPE html>
<html>
<head><title>Select Contact No</title></head>
<body>
<form id="form1" runat="server">
  <asp:Image ID="Image1" runat="server" AlternateText="" />
  <asp:Label ID="Label2" runat="server" Text="Select Contact No" />
  <asp:ScriptManager ID="ScriptManager1" runat="server" />
  <asp:Label ID="Label5" runat="server" Text="Branch" />
  <asp:UpdatePanel ID="UpdatePanel6" runat="server"><ContentTemplate>
    <asp:Panel ID="Panel5" runat="server">
      <asp:CheckBoxList ID="chkBranch" runat="server" RepeatColumns="4" />
    </asp:Panel>
  </ContentTemplate></asp:UpdatePanel>
  <asp:UpdatePanel ID="UpdatePanel9" runat="server"><ContentTemplate>
    <asp:Panel ID="Panel6" runat="server">
      <asp:CheckBoxList ID="chkBranchAll" runat="server" AutoPostBack="true" OnSelectedIndexChanged="chkBranchAll_SelectedIndexChanged">
        <asp:ListItem>All</asp:ListItem>
      </asp:CheckBoxList>
    </asp:Panel>
  </ContentTemplate></asp:UpdatePanel>
  <asp:Label ID="Label6" runat="server" Text="Category" />
  <asp:UpdatePanel ID="UpdatePanel7" runat="server"><ContentTemplate>
    <asp:Panel ID="Panel10" runat="server">
      <asp:RadioButtonList ID="RdButCustCategory" runat="server" RepeatDirection="Horizontal">
        <asp:ListItem Value="Member">Member</asp:ListItem>
        <asp:ListItem Value="Non-Member">Non-Member</asp:ListItem>
        <asp:ListItem Value="All" Selected="True">All</asp:ListItem>
      </asp:RadioButtonList>
    </asp:Panel>
  </ContentTemplate></asp:UpdatePanel>
  <asp:Label ID="Label7" runat="server" Text="Race" />
  <asp:UpdatePanel ID="UpdatePanel8" runat="server"><ContentTemplate>
    <asp:Panel ID="Panel2" runat="server">
      <asp:CheckBoxList ID="chkRace" runat="server" RepeatColumns="4" />
    </asp:Panel>
  </ContentTemplate></asp:UpdatePanel>
  <asp:UpdatePanel ID="UpdatePanel10" runat="server"><ContentTemplate>
    <asp:Panel ID="Panel11" runat="server">
      <asp:CheckBoxList ID="chkRaceAll" runat="server" AutoPostBack="true" OnSelectedIndexChanged="chkRaceAll_SelectedIndexChanged">
        <asp:ListItem>All</asp:ListItem>
      </asp:CheckBoxList>
    </asp:Panel>
  </ContentTemplate></asp:UpdatePanel>
  <asp:Label ID="lblBrithDateFrm" runat="server" Text="Birth Date From" />
  <asp:TextBox ID="txtBrithDateFrm" runat="server" />
  <asp:ImageButton ID="imgbtnBrithFrm" runat="server" AlternateText="[date]" />
  <cc1:CalendarExtender ID="CalendarExtender4" runat="server" TargetControlID="txtBrithDateFrm" PopupButtonID="imgbtnBrithFrm" />
  <asp:Label ID="lblBrithDateTo" runat="server" Text="To" />
  <asp:TextBox ID="txtBrithDateTo" runat="server" />
  <asp:ImageButton ID="imgbtnBrithTo" runat="server" AlternateText="[date]" />
  <cc1:CalendarExtender ID="CalendarExtender1" runat="server" TargetControlID="txtBrithDateTo" PopupButtonID="imgbtnBrithTo" />
  <asp:Label ID="Label8" runat="server" Text="Member Join Date" />
  <asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate>
    <asp:Panel ID="Panel1" runat="server">
      <asp:RadioButtonList ID="RdBut" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
        <asp:ListItem>YES</asp:ListItem>
        <asp:ListItem Selected="True">NO</asp:ListItem>
        <asp:ListItem>BOTH</asp:ListItem>
      </asp:RadioButtonList>
    </asp:Panel>
  </ContentTemplate></asp:UpdatePanel>
  <asp:UpdatePanel ID="UpdatePanel4" runat="server"><ContentTemplate>
    <asp:Panel ID="Panel8" runat="server">
      <asp:Label ID="lblMemberJoinDateFrm" runat="server" Text="Join Date From" Visible="false" />
    </asp:Panel>
  </ContentTemplate></asp:UpdatePanel>
  <asp:UpdatePanel ID="UpdatePanel2" runat="server"><ContentTemplate>
    <asp:Panel ID="Panel3" runat="server">
      <asp:TextBox ID="txtJoinDateFrm" runat="server" Visible="false" />
      <asp:ImageButton ID="imgbtnJoinFrm" runat="server" AlternateText="[date]" Visible="false" />
      <cc1:CalendarExtender ID="CalendarExtender2" runat="server" TargetControlID="txtJoinDateFrm" PopupButtonID="imgbtnJoinFrm" />
    </asp:Panel>
  </ContentTemplate></asp:UpdatePanel>
  <asp:UpdatePanel ID="UpdatePanel5" runat="server"><ContentTemplate>
    <asp:Panel ID="Panel9" runat="server">
      <asp:Label ID="lblMemberJoinDateTo" runat="server" Text="To" Visible="false" />
    </asp:Panel>
  </ContentTemplate></asp:UpdatePanel>
  <asp:UpdatePanel ID="UpdatePanel3" runat="server"><ContentTemplate>
    <asp:Panel ID="Panel7" runat="server">
      <asp:TextBox ID="txtJoinDateTo" runat="server" Visible="false" />
      <asp:ImageButton ID="imgbtnJoinTo" runat="server" AlternateText="[date]" Visible="false" />
      <cc1:CalendarExtender ID="CalendarExtender3" runat="server" TargetControlID="txtJoinDateTo" PopupButtonID="imgbtnJoinTo" />
    </asp:Panel>
  </ContentTemplate></asp:UpdatePanel>
  <asp:Label ID="Label49" runat="server" Text="Contact No" />
  <asp:Label ID="Label3" runat="server" Text="( Name - Code )" />
  <asp:Button ID="btnRefresh2" runat="server" Text="Refresh" />
  <asp:Button ID="btnBack2" runat="server" Text="Back" Enabled="false" />
  <asp:Panel ID="Panel4" runat="server">
    <asp:CheckBoxList ID="chkCust" runat="server" Enabled="false" />
  </asp:Panel>
  <asp:CheckBox ID="chkAllCust" runat="server" Text="All" AutoPostBack="true" OnCheckedChanged="chkAllCust_CheckedChanged" Enabled="false" />
  <asp:Button ID="btnAdd" runat="server" Text="Add" Enabled="false" />
  <asp:Label ID="lblErrMsg" runat="server" ForeColor="Red" />
  <asp:Label ID="lblSuccessMsg" runat="server" />
  <asp:Literal ID="Literal1" runat="server" />
</form>
</body>
</html>
