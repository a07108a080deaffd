<%@ Page Language="C#" Inherits="Telerik.DockExamplesCSharp.Grips.DefaultCS" %>
<!DOCTYPE html>
<html>
<head><title>Grips</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Objects can be dragged by grips on any of their sides.</p>
	<table>
		<tr><td colspan="4"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Type="Horizontal" Width="700px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Left grip" Grips="Left"><ContentTemplate>Grip on the left.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td></tr>
		<tr><td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="160px" Height="150px">
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Top and bottom grips" Grips="Top, Bottom"><ContentTemplate>Grips on top and bottom.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td><td valign="top"><rad:RadDockingZone ID="RadDockingZone3" runat="server" Width="160px" Height="150px">
			<rad:RadDockableObject ID="RadDockableObject3" runat="server" Text="Grips all round" Grips="Left, Top, Right, Bottom"><ContentTemplate>Grips on every side.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td><td valign="top"><rad:RadDockingZone ID="Raddockingzone4" runat="server" Width="160px" Height="150px" /></td><td valign="top"><rad:RadDockingZone ID="Raddockingzone5" runat="server" Width="160px" Height="150px" /></td></tr>
		<tr><td colspan="4"><rad:RadDockingZone ID="Raddockingzone6" runat="server" Type="Horizontal" Width="700px" /></td></tr>
		<tr><td colspan="2"><rad:RadDockingZone ID="Raddockingzone7" runat="server" Type="Horizontal" Width="340px" /></td><td colspan="2"><rad:RadDockingZone ID="Raddockingzone8" runat="server" Type="Horizontal" Width="340px" /></td></tr>
		<tr><td colspan="4"></td></tr>
	</table>
</form>
</body>
</html>
