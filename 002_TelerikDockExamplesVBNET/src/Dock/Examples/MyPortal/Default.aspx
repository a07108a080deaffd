<%@ Page Inherits="Telerik.DockExamplesVBNET.Dock.Examples.MyPortal.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>My portal</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Arrange the boxes, then Save: the layout is kept for your session and locked until you press Edit.</p>
	<p><asp:Button ID="btnSave" runat="server" Text="Save" /> <asp:Button ID="btnEdit" runat="server" Text="Edit" /> <asp:Button ID="btnReset" runat="server" Text="Reset" /></p>
	<div id="contextmenuholder" runat="server">Edit mode: drag the boxes by their title bars.</div>
	<rad:RadDockingZone ID="Raddockingzone5" runat="server" Type="Horizontal" ExpandAll="true" Width="760px">
			<rad:RadDockableObject ID="Raddockableobject8" runat="server" Text="Headlines" ShowTitleBarWhenDisabled="true"><ContentTemplate>Top stories of the day.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="250px" ExpandAll="true">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="News" ShowTitleBarWhenDisabled="true"><ContentTemplate>Latest news.</ContentTemplate></rad:RadDockableObject>
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Weather" ShowTitleBarWhenDisabled="true"><ContentTemplate>Sunny, 21 degrees.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="Raddockingzone2" runat="server" Width="250px" ExpandAll="true">
			<rad:RadDockableObject ID="Raddockableobject3" runat="server" Text="Stocks" ShowTitleBarWhenDisabled="true"><ContentTemplate>Markets are calm.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="Raddockingzone3" runat="server" Width="250px" ExpandAll="true">
			<rad:RadDockableObject ID="Raddockableobject4" runat="server" Text="Links" ShowTitleBarWhenDisabled="true"><ContentTemplate>Favourite sites.</ContentTemplate></rad:RadDockableObject>
			<rad:RadDockableObject ID="Raddockableobject5" runat="server" Text="Notes" ShowTitleBarWhenDisabled="true"><ContentTemplate>Remember the meeting.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
	</tr></table>
	<rad:RadDockingZone ID="Raddockingzone4" runat="server" Type="Horizontal" Width="760px">
			<rad:RadDockableObject ID="Raddockableobject6" runat="server" Text="Calendar" ShowTitleBarWhenDisabled="true"><ContentTemplate>No events today.</ContentTemplate></rad:RadDockableObject>
			<rad:RadDockableObject ID="Raddockableobject7" runat="server" Text="Tasks" ShowTitleBarWhenDisabled="true"><ContentTemplate>Two tasks open.</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone>
</form>
</body>
</html>
