Option Strict On
Option Explicit On


Partial Public Class _Default

    '''<summary>
    '''form1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''textSmtpServer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textSmtpServer As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textSmtpPort control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textSmtpPort As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chkSmtpSSL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkSmtpSSL As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''textSmtpUsername control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textSmtpUsername As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textSmtpPassword control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textSmtpPassword As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chkSmtpSPA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkSmtpSPA As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''textSenderName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textSenderName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textSenderEmail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textSenderEmail As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textToName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textToName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textToEmail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textToEmail As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textCcName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textCcName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textCcEmail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textCcEmail As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textSubject control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textSubject As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textHtmlBody control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textHtmlBody As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textBody control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textBody As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''validator1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents validator1 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''labelStatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents labelStatus As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''buttonSend control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents buttonSend As Global.System.Web.UI.WebControls.Button
End Class
