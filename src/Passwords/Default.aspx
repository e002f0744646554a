<%@ Page Language="VB" AutoEventWireup="False" CodeBehind="Default.aspx.vb" Inherits="passwords_default" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head>
    <title>Passwords</title>
</head>
<body>
    <%= SiteList() %>
</body>
</html>
