Option Strict On
Option Explicit On

Namespace WebShop
Partial Public Class _default

    '''<summary>
    '''lstVarer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstVarer As Global.System.Web.UI.WebControls.BulletedList

    '''<summary>
    '''lstKurv control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstKurv As Global.System.Web.UI.WebControls.BulletedList
End Class
End Namespace
