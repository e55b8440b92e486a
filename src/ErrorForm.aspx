<%@ Page AutoEventWireup="false" Inherits="ErrorForm" %>
<!DOCTYPE html>
<html>
<head><title>Error</title></head>
<body>
    <asp:Label ID="lblMessage" runat="server" />
</body>
</html>
