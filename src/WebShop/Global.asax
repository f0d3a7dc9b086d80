<%@ Application Inherits="WebShop.Global_asax" %>
