<%@ Page Inherits="Telerik.DockExamplesVBNET.DockableObjectStyles.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>Object styles</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Each object has its own style, title-bar style and grip style.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="250px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Olive" Grips="Left" BackColor="#FFFFE0" BorderColor="Olive" BorderStyle="Solid" BorderWidth="2px"><TitleBarStyle BackColor="Olive" ForeColor="White" CellPadding="3" /><GripStyle BackColor="#C0C080" Width="10px" /><ContentTemplate>Olive title bar, left grip.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="250px">
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Maroon" Grips="Top" BackColor="#FFF0F0" BorderColor="Maroon" BorderStyle="Dashed" BorderWidth="1px"><TitleBarStyle BackColor="Maroon" ForeColor="Yellow" Font-Italic="true" /><GripStyle BackColor="#E0A0A0" Height="8px" /><ContentTemplate>Maroon title bar, top grip.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
	</tr></table>
</form>
</body>
</html>
