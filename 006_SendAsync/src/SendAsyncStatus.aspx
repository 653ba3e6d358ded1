<%@ Page Language="C#" AutoEventWireup="false" ContentType="text/html; charset=utf-8" Inherits="SendAsync.SendAsyncStatus" %>
<html>
<body>
<form runat="server">
<asp:Label id="labelStatus" runat="server" /><br />
<asp:HyperLink id="hyperlinkBack" runat="server" NavigateUrl="WebForm1.aspx" Text="Back" />
</form>
</body>
</html>
