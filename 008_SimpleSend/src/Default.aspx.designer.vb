Option Strict On
Option Explicit On


Namespace SimpleSend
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
    '''textFrom control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textFrom As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textTo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textTo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textSubject control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textSubject As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''textMessage control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents textMessage As Global.System.Web.UI.WebControls.TextBox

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
End Namespace
