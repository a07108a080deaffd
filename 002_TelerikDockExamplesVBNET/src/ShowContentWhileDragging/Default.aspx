<%@ Page Inherits="Telerik.DockExamplesVBNET.ShowContentWhileDragging.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>Dragging</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Drag the object itself or only its outline, with or without a tooltip.</p>
	<p><asp:CheckBox ID="ChkShowContentWhileDragging" runat="server" AutoPostBack="true" Text="Show content while dragging" /> <asp:CheckBox ID="ChkShowToolTipWhileDragging" runat="server" AutoPostBack="true" Text="Show tooltip while dragging" /></p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="200px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Object 1"><ContentTemplate>Drag me to the other zone.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="200px" /></td>
	</tr></table>
</form>
</body>
</html>
