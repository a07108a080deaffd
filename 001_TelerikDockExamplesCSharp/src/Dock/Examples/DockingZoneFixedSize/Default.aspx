<%@ Page Language="C#" Inherits="Telerik.DockExamplesCSharp.Dock.Examples.DockingZoneFixedSize.DefaultCS" %>
<!DOCTYPE html>
<html>
<head><title>Zones of fixed size</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Each zone has a width and height of its own.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="150px" Height="150px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Object 1"><ContentTemplate>Content of object 1</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="250px" Height="100px">
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Object 2"><ContentTemplate>Content of object 2</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone3" runat="server" Width="100px" Height="250px" /></td>
		<td valign="top"><rad:RadDockingZone ID="Raddockingzone4" runat="server" Width="300px" Height="60px" /></td>
	</tr></table>
</form>
</body>
</html>
