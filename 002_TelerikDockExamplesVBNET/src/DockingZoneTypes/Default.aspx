<%@ Page Inherits="Telerik.DockExamplesVBNET.DockingZoneTypes.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>Zone types</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Horizontal zones line their objects up in a row; vertical ones stack them.</p>
	<table>
		<tr><td colspan="4"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Type="Horizontal" Width="700px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Object 1"><ContentTemplate>Drag me to a horizontal and a vertical zone.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td></tr>
		<tr><td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="160px" Height="150px" /></td><td valign="top"><rad:RadDockingZone ID="RadDockingZone3" runat="server" Width="160px" Height="150px" /></td><td valign="top"><rad:RadDockingZone ID="Raddockingzone4" runat="server" Width="160px" Height="150px" /></td><td valign="top"><rad:RadDockingZone ID="Raddockingzone5" runat="server" Width="160px" Height="150px" /></td></tr>
		<tr><td colspan="4"><rad:RadDockingZone ID="Raddockingzone6" runat="server" Type="Horizontal" Width="700px" /></td></tr>
		<tr><td colspan="2"><rad:RadDockingZone ID="Raddockingzone7" runat="server" Type="Horizontal" Width="340px" /></td><td colspan="2"><rad:RadDockingZone ID="Raddockingzone8" runat="server" Type="Horizontal" Width="340px" /></td></tr>
		<tr><td colspan="4"></td></tr>
	</table>
</form>
</body>
</html>
