<%@ Page Inherits="Telerik.DockExamplesVBNET.Behaviors.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>Behaviors</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>The docking mode says where an object may go: anywhere, floating only, docked only, or nowhere.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="200px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Floats and docks"><ContentTemplate>DockingMode Default.</ContentTemplate></rad:RadDockableObject>
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Floats only" DockingMode="Floating"><ContentTemplate>DockingMode Floating.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="200px">
			<rad:RadDockableObject ID="Raddockableobject3" runat="server" Text="Docks only" DockingMode="Docked"><ContentTemplate>DockingMode Docked.</ContentTemplate></rad:RadDockableObject>
			<rad:RadDockableObject ID="Raddockableobject4" runat="server" Text="Disabled" DockingMode="Disabled"><ContentTemplate>DockingMode Disabled: it stays here and has no title bar.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
	</tr></table>
</form>
</body>
</html>
