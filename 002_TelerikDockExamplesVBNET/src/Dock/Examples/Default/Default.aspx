<%@ Page Inherits="Telerik.DockExamplesVBNET.Dock.Examples.Default.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>Docking</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Drag an object by its title bar into the other zone.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="200px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Object 1"><ContentTemplate>Content of object 1</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="200px">
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Object 2"><ContentTemplate>Content of object 2</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
	</tr></table>
</form>
</body>
</html>
