Namespace WebShop
Public Class nyBruger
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
    End Sub

    Private Sub btnOpretBruger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpretBruger.Click

        'Valideringen skal også holde, når browseren ikke kører den
        If Not Page.IsValid Then Exit Sub

        Dim DataClass As New SQLDataClass
        Dim DataRow As DataRow
        Dim sqlString As String

        'Kontroller om det ønskede brugernavn er ledigt
        sqlString = "SELECT kundeNavn FROM kunde WHERE kundeBrugernavn='" & txtBrugernavn.Text.Replace("'", "''") & "'"
        DataRow = DataClass.getDataRow(sqlString)

        If Not DataRow Is Nothing Then
            'Vi har allerede en bruger med dette brugernavn
            lblBesked.Text = "Brugernavnet '" & Server.HtmlEncode(txtBrugernavn.Text) & "' er allerede taget. Prøv et andet"
            Exit Sub
        End If

        'OK, brugernavnet er ledigt. Opret brugeren.
        'Kodeordet gemmes kun som salt og PBKDF2-hash, 48 tegn i base64
        Dim kodeordHash As New System.Security.Cryptography.Rfc2898DeriveBytes(txtKodeord1.Text, 16, 10000)
        Dim kodeord As String = Convert.ToBase64String(kodeordHash.Salt.Concat(kodeordHash.GetBytes(20)).ToArray())
        sqlString = "INSERT INTO kunde (kundeNavn, kundeBrugernavn, kundeAdresse, kundeEmail, kundeTelefonnummer, kundeKodeord) " & _
                        " values ('" & txtNavn.Text.Replace("'", "''") & "','" & txtBrugernavn.Text.Replace("'", "''") & "','" & txtAdresse.Text.Replace("'", "''") & "','" & txtEmail.Text.Replace("'", "''") & "','" & txtTelefonnummer.Text.Replace("'", "''") & "','" & kodeord & "')"
        DataClass.executeSQL(sqlString)

        'Gå til forsiden
        Response.Redirect("default.aspx")

    End Sub

End Class
End Namespace
