Namespace WebShop
Public Class _default
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim varelager As VareCollection = CType(Session("varelager"), VareCollection)

        'Kurven gemmes i sessionen
        Dim kurv As VareCollection = CType(Session("kurv"), VareCollection)
        If kurv Is Nothing Then
            kurv = New VareCollection
            Session("kurv") = kurv
        End If

        'Læg den valgte vare i kurven
        If Request.QueryString("handling") = "tilfoej" Then
            Dim enVare As Vare = varelager.findVareFraVareID(CType(Request.QueryString("vareid"), Integer))
            If Not enVare Is Nothing Then kurv.Add(enVare)
        End If

        For Each enVare As Vare In varelager
            lstVarer.Items.Add(New System.Web.UI.WebControls.ListItem(enVare.varenavn, "Visvare.aspx?vareid=" & CStr(enVare.vareid)))
        Next

        For Each enVare As Vare In kurv
            lstKurv.Items.Add(enVare.varenavn & " - " & CStr(enVare.varepris) & " kr.")
        Next

    End Sub

End Class
End Namespace
