<%@ Page Language="C#" Inherits="Telerik.DockExamplesCSharp.Dock.Examples.DockableObjectDynamicCreation.DefaultCS" %>
<!DOCTYPE html>
<html>
<head><title>Objects created in code</title></head>
<body>
<form id="form1" runat="server">
	<rad:RadDockingManager ID="RadDockingManager1" runat="server" />
	<p>Both objects are created in code: one from a user control, one from controls.</p>
	<table><tr>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone1" runat="server" Width="200px" /></td>
		<td valign="top"><rad:RadDockingZone ID="RadDockingZone2" runat="server" Width="200px" /></td>
	</tr></table>
</form>
</body>
</html>
