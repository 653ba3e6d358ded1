<%@ Page Language="C#" AutoEventWireup="false" ValidateRequest="false" ContentType="text/html; charset=utf-8" Inherits="UnicodeMail._Default" %>
<html>
<body>
<form id="form1" runat="server">
SMTP server: <asp:TextBox id="textSmtpServer" runat="server" />
Port: <asp:TextBox id="textSmtpPort" runat="server" /><br />
<asp:CheckBox id="chkSmtpSSL" runat="server" Text="This server requires an encrypted connection (SSL)" /><br />
Username: <asp:TextBox id="textSmtpUsername" runat="server" />
Password: <asp:TextBox id="textSmtpPassword" runat="server" TextMode="Password" /><br />
<asp:CheckBox id="chkSmtpSPA" runat="server" Text="Log on using Secure Password Authentication (SPA)" /><br />
From: Name: <asp:TextBox id="textSenderName" runat="server" />
E-mail: <asp:TextBox id="textSenderEmail" runat="server" /><br />
To: Name: <asp:TextBox id="textToName" runat="server" />
E-mail: <asp:TextBox id="textToEmail" runat="server" /><br />
Cc: Name: <asp:TextBox id="textCcName" runat="server" />
E-mail: <asp:TextBox id="textCcEmail" runat="server" /><br />
Subject: <asp:TextBox id="textSubject" runat="server" /><br />
Message body (HTML): <asp:TextBox id="textHtmlBody" runat="server" TextMode="MultiLine" /><br />
Message body (text): <asp:TextBox id="textBody" runat="server" TextMode="MultiLine" /><br />
<asp:Button id="buttonSend" runat="server" Text="Send!" />
<asp:CustomValidator id="validator1" runat="server" />
<asp:Label id="labelStatus" runat="server" />
</form>
</body>
</html>
