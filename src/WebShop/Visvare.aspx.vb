Namespace WebShop
Public Class Visvare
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
        'Put user code to initialize the page here

        'Hent id'et på den vare brugeren ønsker at se
        Dim varenummer As Integer = CType(Request.QueryString("vareid"), Integer)

        'Hent varelageret fra sessionen
        Dim varelager As VareCollection
        Dim enVare As Vare
        varelager = CType(Session("varelager"), VareCollection)

        'Find den vare som brugeren har klikket på
        enVare = varelager.findVareFraVareID(varenummer)

        'Udfyld siden med relevant data
        lblNavn.Text = enVare.varenavn
        lblBeskrivelse.Text = enVare.varebeskrivelse
        lblPris.Text = String.Format("{0:c}", enVare.varepris) & " kr."

        'Linket til at tilføje denne vare til kurven skal vide varens nummer.
        linkTilKurv.NavigateUrl = "default.aspx?handling=tilfoej&vareid=" & CStr(varenummer)

    End Sub

End Class
End Namespace
