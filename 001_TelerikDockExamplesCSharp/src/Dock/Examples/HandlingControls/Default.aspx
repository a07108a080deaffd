<%@ Page Language="C#" Inherits="Telerik.DockExamplesCSharp.Dock.Examples.HandlingControls.DefaultCS" %>
<!DOCTYPE html>
<html>
<head><title>Controls inside objects</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>The page finds and handles the controls in each object's content.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="250px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Update"><ContentTemplate>
				<asp:TextBox ID="TextBox1" runat="server" /> <asp:Button ID="ButtonUpdate" runat="server" Text="Update" />
				<asp:Panel ID="Label1" runat="server" />
			</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="250px">
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Buttons"><ContentTemplate>
				<asp:Button ID="Button1" runat="server" Text="Button 1" OnClick="Button1_Click" /> <asp:Button ID="Button2" runat="server" Text="Button 2" OnClick="Button1_Click" />
				<asp:Panel ID="Label2" runat="server" />
			</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
	</tr></table>
</form>
</body>
</html>
