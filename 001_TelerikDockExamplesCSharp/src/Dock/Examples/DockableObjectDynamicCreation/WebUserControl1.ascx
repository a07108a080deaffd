<%@ Control %>
<p>This content comes from <b>WebUserControl1.ascx</b>, a user control.</p>
