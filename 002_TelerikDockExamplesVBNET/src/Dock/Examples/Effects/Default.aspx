<%@ Page Inherits="Telerik.DockExamplesVBNET.Dock.Examples.Effects.DefaultVB" %>
<!DOCTYPE html>
<html>
<head><title>Effects</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>A dropped object glides to its place; set how long it takes and how often it steps.</p>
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
	<p><asp:CheckBox ID="chkEffects" runat="server" AutoPostBack="true" Text="Effects enabled" /></p>
	<p>Update rate (ms): <asp:TextBox ID="txtUpdateRate" runat="server" Columns="5" />
	Duration (s): <asp:TextBox ID="txtDuration" runat="server" Columns="5" />
	<asp:Button ID="btnApply" runat="server" Text="Apply" /> <asp:Button ID="btnReset" runat="server" Text="Reset" /></p>
</form>
</body>
</html>
