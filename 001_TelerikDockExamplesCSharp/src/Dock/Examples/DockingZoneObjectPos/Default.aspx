<%@ Page Language="C#" Inherits="Telerik.DockExamplesCSharp.Dock.Examples.DockingZoneObjectPos.DefaultCS" %>
<!DOCTYPE html>
<html>
<head><title>Zones and object positions</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Drag the objects between the four zones, then press the button: each object keeps its zone and place.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="180px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Object 1"><ContentTemplate>Content of object 1</ContentTemplate></rad:RadDockableObject>
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Object 2"><ContentTemplate>Content of object 2</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="180px">
			<rad:RadDockableObject ID="RadDockableObject3" runat="server" Text="Object 3"><ContentTemplate>Content of object 3</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone3" runat="server" Width="180px">
			<rad:RadDockableObject ID="RadDockableObject4" runat="server" Text="Object 4"><ContentTemplate>Content of object 4</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="Raddockingzone4" runat="server" Width="180px" /></td>
	</tr></table>
	<asp:Button ID="Button1" runat="server" Text="Postback" />
</form>
</body>
</html>
