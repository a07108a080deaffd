<%@ Page Inherits="Telerik.DockExamplesVBNET.Dock.Examples.Commands.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>Commands</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Each button in a title bar is a command that runs on the server.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="200px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Object 1"><Commands><rad:RadDockableObjectCommand Name="Refresh" /><rad:RadDockableObjectCommand Name="Close" /></Commands><ContentTemplate>Commands Refresh and Close.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="200px">
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Object 2"><Commands><rad:RadDockableObjectCommand Name="Help" /><rad:RadDockableObjectCommand Name="Close" /></Commands><ContentTemplate>Commands Help and Close.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
	</tr></table>
	<asp:Panel ID="MsgPanel" runat="server"><asp:Label ID="labelMsg" runat="server" Text="Press a command button." /></asp:Panel>
</form>
</body>
</html>
