Namespace WebShop
Public Class Global_asax
    Inherits System.Web.HttpApplication

    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        'Hver session får sit eget varelager
        Dim varelager As New VareCollection
        ' Loads every row of table vare once per session; later database changes reach only new
        ' sessions.
        varelager.hentVarer()
        Session("varelager") = varelager
    End Sub

End Class
End Namespace
