Option Strict On
Option Explicit On

Namespace ASP
Partial Public Class dashboarddialog_aspx

    '''<summary>
    '''ExceptionTestButton control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ExceptionTestButton As Global.System.Web.UI.WebControls.Button
End Class
End Namespace
