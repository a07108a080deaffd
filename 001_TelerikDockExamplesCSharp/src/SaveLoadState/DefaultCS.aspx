<%@ Page Language="C#" Inherits="Telerik.DockExamplesCSharp.SaveLoadState.DefaultCS" %>
<!DOCTYPE html>
<html>
<head><title>Saving the layout</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Save the layout for every visitor of the site; Reset goes back to the layout of the page.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="200px">
			<rad:RadDockableObject ID="RadDockableObject1" runat="server" Text="Object 1"><ContentTemplate>Content of object 1</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="200px">
			<rad:RadDockableObject ID="RadDockableObject2" runat="server" Text="Object 2"><ContentTemplate>Content of object 2</ContentTemplate></rad:RadDockableObject>
		</rad:RadDockingZone></td>
	</tr></table>
	<p><asp:Button ID="btnSaveState" runat="server" Text="Save state" /> <asp:Button ID="btnReset" runat="server" Text="Reset" /></p>
</form>
</body>
</html>
