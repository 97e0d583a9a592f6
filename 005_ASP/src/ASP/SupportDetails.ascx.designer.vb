Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class controls_supportdetails_ascx

    '''<summary>
    '''ContactPanel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ContactPanel As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''litContact control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents litContact As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''NonContactPanel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents NonContactPanel As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''litNonContact control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents litNonContact As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''SysInfoPanel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SysInfoPanel As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''litSysInfo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents litSysInfo As Global.System.Web.UI.WebControls.Literal
End Class
End Namespace
