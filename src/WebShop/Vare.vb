Namespace WebShop
Public Class Vare
    Public vareid As Integer
    Public varenavn As String
    Public varebeskrivelse As String
    ''' <summary>
    ''' Filled by hentVarer via CDec; default.aspx prints it with CStr.
    ''' </summary>
    Public varepris As Decimal
End Class
End Namespace
