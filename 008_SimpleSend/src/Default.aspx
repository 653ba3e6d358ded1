<%@ Page Language="C#" AutoEventWireup="false" ValidateRequest="false" ContentType="text/html; charset=utf-8" Inherits="SimpleSend._Default" %>
<html>
<body>
<form id="form1" runat="server">
SMTP server: <asp:TextBox id="textSmtpServer" runat="server" />
Port: <asp:TextBox id="textSmtpPort" runat="server" /><br />
<asp:CheckBox id="chkSmtpSSL" runat="server" Text="SSL" /><br />
Username: <asp:TextBox id="textSmtpUsername" runat="server" />
Password: <asp:TextBox id="textSmtpPassword" runat="server" TextMode="Password" /><br />
<asp:CheckBox id="chkSmtpSPA" runat="server" Text="SPA" /><br />
From: <asp:TextBox id="textFrom" runat="server" /><br />
To: <asp:TextBox id="textTo" runat="server" /><br />
Subject: <asp:TextBox id="textSubject" runat="server" /><br />
Message: <asp:TextBox id="textMessage" runat="server" TextMode="MultiLine" /><br />
<asp:Button id="buttonSend" runat="server" Text="Send" />
<asp:CustomValidator id="validator1" runat="server" />
<asp:Label id="labelStatus" runat="server" />
</form>
</body>
</html>
