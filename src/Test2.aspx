<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Test2.aspx.vb" Inherits="WebApplication1.Test2" %>
<html>
<body>
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Button ID="btnRefreshUpdatePanel" runat="server" Text="Refresh UpdatePanel" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server">
<Triggers><asp:AsyncPostBackTrigger ControlID="btnRefreshUpdatePanel" EventName="Click" /></Triggers>
<ContentTemplate>
<asp:Label ID="lblRefreshed" runat="server" />
<asp:GridView ID="GridView1" runat="server" />
</ContentTemplate>
</asp:UpdatePanel>
<asp:Label ID="lblLoaded" runat="server" />
</form>
</body>
</html>
