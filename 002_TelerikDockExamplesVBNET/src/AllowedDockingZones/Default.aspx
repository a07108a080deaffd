<%@ Page Inherits="Telerik.DockExamplesVBNET.AllowedDockingZones.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>Allowed docking zones</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Each object docks only in the zones its title names; a drop on another zone sends it back.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="200px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Zones 1 and 2" AllowedZones="RadDockingZone1,RadDockingZone2"><ContentTemplate>Allowed in zones 1 and 2.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="200px">
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Zones 2 and 3" AllowedZones="RadDockingZone2,RadDockingZone3"><ContentTemplate>Allowed in zones 2 and 3.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone3" runat="server" Width="200px">
			<rad:RadDockableObject ID="Raddockableobject3" runat="server" Text="Zones 3 and 4" AllowedZones="RadDockingZone3,RadDockingZone4"><ContentTemplate>Allowed in zones 3 and 4.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone4" runat="server" Width="200px">
			<rad:RadDockableObject ID="Raddockableobject4" runat="server" Text="Zones 4 and 1" AllowedZones="RadDockingZone4,RadDockingZone1"><ContentTemplate>Allowed in zones 4 and 1.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
	</tr></table>
</form>
</body>
</html>
