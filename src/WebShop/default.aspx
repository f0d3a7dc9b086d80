<%@ Page AutoEventWireup="false" CodeBehind="default.aspx.vb" Inherits="WebShop._default" %>
<html>
<head><title>Webshop</title></head>
<body>
    <form id="Form1" method="post" runat="server">
        <h2>Varer</h2>
        <asp:BulletedList id="lstVarer" runat="server" DisplayMode="HyperLink"></asp:BulletedList>
        <h2>Kurven</h2>
        <asp:BulletedList id="lstKurv" runat="server"></asp:BulletedList>
        <a href="nyBruger.aspx">Opret ny bruger</a>
    </form>
</body>
</html>
