<%@ Page Language="C#" AutoEventWireup="false" EnableEventValidation="false" CodeBehind="SignIn.aspx.vb" Inherits="stubs_SignIn" %>
<%-- Stand-in for the program's sign-in: puts what signing in gives into the session. No password, no user table. --%>
<!DOCTYPE html>
<html>
<head><title>Sign in (stand-in)</title></head>
<body>
    <p>This page stands in for the program's sign-in.</p>
    <form id="form1" runat="server">
        <p><label>Hospital code <input id="HoCode" runat="server" /></label></p>
        <p><label>User code <input id="UserCode" runat="server" /></label></p>
        <p><label>User name <input id="UserName" runat="server" /></label></p>
        <p><label>Doctor code <input id="DoCode" runat="server" /></label></p>
        <p><label>Counter name <input id="CounterName" runat="server" /></label></p>
        <input type="submit" id="btnSignIn" runat="server" value="Sign in" />
    </form>
</body>
</html>
