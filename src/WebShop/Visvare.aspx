<%@ Page AutoEventWireup="false" CodeBehind="Visvare.aspx.vb" Inherits="WebShop.Visvare" %>
<html>
<head><title>Vare</title></head>
<body>
    <form id="Form1" method="post" runat="server">
        <asp:Label id="Label1" runat="server" Font-Bold="True">Vare</asp:Label><br />
        <asp:Label id="lblNavn" runat="server"></asp:Label><br />
        <asp:Label id="lblBeskrivelse" runat="server"></asp:Label><br />
        <asp:Label id="lblPris" runat="server"></asp:Label><br />
        <asp:HyperLink id="linkTilKurv" runat="server">Læg i kurven</asp:HyperLink><br />
        <asp:HyperLink id="LinkTilbage" runat="server" NavigateUrl="default.aspx">Tilbage</asp:HyperLink>
    </form>
</body>
</html>
