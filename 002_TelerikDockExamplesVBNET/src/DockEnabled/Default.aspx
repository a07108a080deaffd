<%@ Page Inherits="Telerik.DockExamplesVBNET.DockEnabled.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>Enabling docking</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Turn docking on and off for the manager, each zone and each object.</p>
	<p><asp:CheckBox ID="chkBoxEnableManager" runat="server" AutoPostBack="true" Text="Manager" /> <asp:CheckBox ID="chkBoxEnableZone1" runat="server" AutoPostBack="true" Text="Zone 1" /> <asp:CheckBox ID="chkBoxEnableZone2" runat="server" AutoPostBack="true" Text="Zone 2" /></p>
	<p><asp:CheckBox ID="chkBoxEnableObject1" runat="server" AutoPostBack="true" Text="Object 1" /> <asp:CheckBox ID="chkBoxEnableObject2" runat="server" AutoPostBack="true" Text="Object 2" /> <asp:CheckBox ID="chkBoxEnableObject3" runat="server" AutoPostBack="true" Text="Object 3" /> <asp:CheckBox ID="chkBoxEnableObject4" runat="server" AutoPostBack="true" Text="Object 4" /></p>
	<p>Title bar when disabled: <asp:CheckBox ID="chkBoxShowTitleObject1" runat="server" AutoPostBack="true" Text="Object 1" /> <asp:CheckBox ID="chkBoxShowTitleObject2" runat="server" AutoPostBack="true" Text="Object 2" /> <asp:CheckBox ID="chkBoxShowTitleObject3" runat="server" AutoPostBack="true" Text="Object 3" /> <asp:CheckBox ID="chkBoxShowTitleObject4" runat="server" AutoPostBack="true" Text="Object 4" /></p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="280px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Object 1"><ContentTemplate>
				<asp:TextBox ID="TextBox1" runat="server" /> <asp:Button ID="Update1" runat="server" Text="Update" OnClick="Update1_Click" />
				<asp:Panel ID="Label1" runat="server" />
			</ContentTemplate></rad:RadDockableObject>
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Object 2"><ContentTemplate>
				<asp:TextBox ID="TextBox2" runat="server" /> <asp:Button ID="Update2" runat="server" Text="Update" OnClick="Update2_Click" />
				<asp:Panel ID="Label2" runat="server" />
			</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="280px">
			<rad:RadDockableObject ID="RadDockableObject3" runat="server" Text="Object 3"><ContentTemplate>
				<asp:TextBox ID="TextBox3" runat="server" /> <asp:Button ID="Update3" runat="server" Text="Update" OnClick="Update3_Click" />
				<asp:Panel ID="Label3" runat="server" />
			</ContentTemplate></rad:RadDockableObject>
			<rad:RadDockableObject ID="RadDockableObject4" runat="server" Text="Object 4"><ContentTemplate>
				<asp:TextBox ID="TextBox4" runat="server" /> <asp:Button ID="Update4" runat="server" Text="Update" OnClick="Update4_Click" />
				<asp:Panel ID="Label4" runat="server" />
			</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
	</tr></table>
</form>
</body>
</html>
