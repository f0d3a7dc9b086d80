<%@ Page AutoEventWireup="false" CodeBehind="nyBruger.aspx.vb" Inherits="WebShop.nyBruger" %>
<html>
<head><title>Ny bruger</title></head>
<body>
    <form id="Form1" method="post" runat="server">
        Navn: <asp:TextBox id="txtNavn" runat="server"></asp:TextBox>
        <asp:RequiredFieldValidator id="RequiredFieldValidator1" runat="server" ControlToValidate="txtNavn" ErrorMessage="Skriv dit navn">*</asp:RequiredFieldValidator><br />
        Adresse: <asp:TextBox id="txtAdresse" runat="server"></asp:TextBox>
        <asp:RequiredFieldValidator id="RequiredFieldValidator2" runat="server" ControlToValidate="txtAdresse" ErrorMessage="Skriv din adresse">*</asp:RequiredFieldValidator><br />
        Telefonnummer: <asp:TextBox id="txtTelefonnummer" runat="server"></asp:TextBox><br />
        Email: <asp:TextBox id="txtEmail" runat="server"></asp:TextBox><br />
        Brugernavn: <asp:TextBox id="txtBrugernavn" runat="server"></asp:TextBox>
        <asp:RequiredFieldValidator id="RequiredFieldValidator3" runat="server" ControlToValidate="txtBrugernavn" ErrorMessage="Vælg et brugernavn">*</asp:RequiredFieldValidator><br />
        Kodeord: <asp:TextBox id="txtKodeord1" runat="server" TextMode="Password"></asp:TextBox>
        <asp:RequiredFieldValidator id="RequiredFieldValidator6" runat="server" ControlToValidate="txtKodeord1" ErrorMessage="Vælg et kodeord">*</asp:RequiredFieldValidator><br />
        Gentag kodeord: <asp:TextBox id="txtKodeord2" runat="server" TextMode="Password"></asp:TextBox>
        <asp:RequiredFieldValidator id="RequiredFieldValidator7" runat="server" ControlToValidate="txtKodeord2" ErrorMessage="Gentag kodeordet">*</asp:RequiredFieldValidator>
        <asp:CompareValidator id="CompareValidator1" runat="server" ControlToValidate="txtKodeord2" ControlToCompare="txtKodeord1" ErrorMessage="Kodeordene er ikke ens">*</asp:CompareValidator><br />
        <asp:Button id="btnOpretBruger" runat="server" Text="Opret bruger"></asp:Button><br />
        <asp:ValidationSummary id="ValidationSummary1" runat="server"></asp:ValidationSummary>
        <asp:Label id="lblBesked" runat="server"></asp:Label>
    </form>
</body>
</html>
