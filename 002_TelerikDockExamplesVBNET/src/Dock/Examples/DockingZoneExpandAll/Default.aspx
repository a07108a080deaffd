<%@ Page Inherits="Telerik.DockExamplesVBNET.Dock.Examples.DockingZoneExpandAll.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>Zones that expand their objects</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>The left zone stretches every object across it; the right one does not.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="250px" ExpandAll="true">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Object 1"><ContentTemplate>Stretched</ContentTemplate></rad:RadDockableObject>
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Object 2"><ContentTemplate>Stretched</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="250px">
			<rad:RadDockableObject ID="RadDockableObject3" runat="server" Text="Object 3"><ContentTemplate>Own width</ContentTemplate></rad:RadDockableObject>
			<rad:RadDockableObject ID="RadDockableObject4" runat="server" Text="Object 4"><ContentTemplate>Own width</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
	</tr></table>
</form>
</body>
</html>
